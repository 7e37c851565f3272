''' <summary>
''' GZip packing of what MilaTor and ZenvaVex send each other; this one file is compiled into both.
''' </summary>
Public Module CompressModule

    Public Function CompressString(ByVal text As String) As Byte()
        Return CompressByte(Encoding.UTF8.GetBytes(text))
    End Function

    Public Function CompressByte(ByVal data() As Byte) As Byte()
        Using packed As New MemoryStream
            Using zip As New GZipStream(packed, CompressionMode.Compress)
                zip.Write(data, 0, data.Length)
            End Using
            Return packed.ToArray
        End Using
    End Function

    Public Function DECompressByte(ByVal data() As Byte) As Byte()
        Using unpacked As New MemoryStream
            Using zip As New GZipStream(New MemoryStream(data), CompressionMode.Decompress)
                zip.CopyTo(unpacked)
            End Using
            Return unpacked.ToArray
        End Using
    End Function
End Module

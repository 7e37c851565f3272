' Stand-in for RstCsLibrary, the maker's separate CSLibrary handler that MilaTor's RstConnectionClass
' imports and starts; it cannot be had, and no file of the project says what any of its arguments does.
' Only its callers' shape is known (Start, then ReplyDataEvent with "ok" or "error" and compressed
' data), so it answers every argument "error", naming it. Compiled into MilaTor (MilaTor.vbproj).
Namespace Global.RstCsLibrary

    ''' <summary>Takes a CSLibrary request (argument and raw data) and answers it through ReplyDataEvent.</summary>
    Public Class RstCsLibraryClass

        Public Event ReplyDataEvent(ByVal Reply As String, ByVal Data() As Byte)

        Public Sub Start(ByVal argument As String, ByVal data() As Byte)
            RaiseEvent ReplyDataEvent("error", Global.MilaTor.CompressModule.CompressString("CSLibrary: unknown argument '" & argument & "'"))
        End Sub
    End Class
End Namespace

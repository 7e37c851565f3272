Namespace Global.RstCsLibrary

    ''' <summary>
    ''' Takes a CSLibrary request (argument and raw data) and answers through ReplyDataEvent with
    ''' "ok" or "error" and compressed data. No argument is known yet: each is answered "error",
    ''' naming the argument.
    ''' </summary>
    Public Class RstCsLibraryClass

        Public Event ReplyDataEvent(ByVal Reply As String, ByVal Data() As Byte)

        Public Sub Start(ByVal argument As String, ByVal data() As Byte)
            RaiseEvent ReplyDataEvent("error", Global.MilaTor.CompressModule.CompressString("CSLibrary: unknown argument '" & argument & "'"))
        End Sub
    End Class
End Namespace

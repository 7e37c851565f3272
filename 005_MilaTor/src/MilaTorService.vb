''' <summary>
''' The Windows service "MilaTor" that ProjectInstaller registers: it starts the WebSocket server.
''' </summary>
Public Class MilaTorService
    Inherits System.ServiceProcess.ServiceBase

    Private Connection As RstConnectionClass

    Public Sub New()
        ServiceName = "MilaTor"
    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        Connection = New RstConnectionClass
        Connection.Start()
    End Sub

    Public Shared Sub Main()
        Run(New MilaTorService)
    End Sub
End Class

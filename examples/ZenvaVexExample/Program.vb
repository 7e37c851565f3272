''' <summary>
''' ZenvaVexExample IP PORT SQLSERVER DATABASE USER PASSWORD QUERY: has a running MilaTor connect its
''' Logo session, asks whether it is connected, runs the query through it and prints what comes back.
''' </summary>
Module Program
    Sub Main(args As String())
        Dim client As New ZenvaVex.ControlClass
        AddHandler client.ConnectionError, Sub(message) Console.WriteLine("Connection error: " & message)
        client.Connection(args(0), args(1))

        client.LogoObjectControl(ZenvaVex.ControlClass.LogoObjectControlType.LogoObject_SetConnection, ZenvaVex.ControlClass.ObjectDataObjectType.Tanımsız, New Byte() {})
        Dim connected = client.LogoObjectControl(ZenvaVex.ControlClass.LogoObjectControlType.LogoObject_GetConnection, ZenvaVex.ControlClass.ObjectDataObjectType.Tanımsız, New Byte() {})
        Console.WriteLine("Logo connection: " & If(connected, "ok", client.ErrorString))

        client.SqlControl_Query_Clear()
        client.SqlControl_Query_Add(args(6), "RESULT")
        If client.SqlControl_Query_GetData(ZenvaVex.ControlClass.GetDataType.JSON, args(2), args(3), args(4), args(5)) Then
            Console.WriteLine(Text.Encoding.UTF8.GetString(client.ReceivedData))
        Else
            Console.WriteLine("Query error: " & client.ErrorString)
        End If
        client.Close()
    End Sub
End Module

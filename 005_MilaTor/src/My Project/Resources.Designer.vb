Namespace My.Resources

    ''' <summary>
    ''' The SQL templates of the direct slip transfers (My Project/Resources.resx).
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MilaTor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property AMBARFIS() As String
            Get
                Return ResourceManager.GetString("AMBARFIS")
            End Get
        End Property

        Friend ReadOnly Property AMBARLINE() As String
            Get
                Return ResourceManager.GetString("AMBARLINE")
            End Get
        End Property

        Friend ReadOnly Property SLTRANS() As String
            Get
                Return ResourceManager.GetString("SLTRANS")
            End Get
        End Property

        Friend ReadOnly Property _STFICHE() As String
            Get
                Return ResourceManager.GetString("_STFICHE")
            End Get
        End Property

        Friend ReadOnly Property _STLINE() As String
            Get
                Return ResourceManager.GetString("_STLINE")
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources
    ''' <summary>
    ''' The program's string resources (Resources.resx): the product and calibration data files.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property prodotti() As String
            Get
                Return ResourceManager.GetString("prodotti")
            End Get
        End Property

        Friend ReadOnly Property default_dati_3019() As String
            Get
                Return ResourceManager.GetString("default_dati_3019")
            End Get
        End Property
    End Module
End Namespace

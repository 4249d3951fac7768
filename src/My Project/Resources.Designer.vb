Namespace My.Resources

    ''' <summary>
    ''' Strings of My Project/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("SelneVel.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The licence agreement shown by the lizenz dialog.
        ''' </summary>
        Friend ReadOnly Property Lizenz() As String
            Get
                Return ResourceManager.GetString("Lizenz")
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    'A strongly-typed resource class for My Project/Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ParserInstaller.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _3319637_bank_building_government_panteon_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("3319637_bank_building_government_panteon_icon"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

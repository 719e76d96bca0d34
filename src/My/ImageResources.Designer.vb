Namespace My.Resources

    ''' <summary>
    ''' The icons of ImageResources.resx: Key for the key column, Checked and UnChecked for the
    ''' checkbox columns.
    ''' </summary>
    Friend Module ImageResources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MLDB.ImageResources", GetType(ImageResources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Key() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Key"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Checked() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Checked"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property UnChecked() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("UnChecked"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace

' SKELETON - owned by the resources helper, to be replaced.
Namespace My.Resources
    Friend Module ImageResources
        Friend ReadOnly Property Key As Icon
            Get
                Return SystemIcons.Information
            End Get
        End Property
        Friend ReadOnly Property Checked As Icon
            Get
                Return SystemIcons.Information
            End Get
        End Property
        Friend ReadOnly Property UnChecked As Icon
            Get
                Return SystemIcons.Information
            End Get
        End Property
    End Module
End Namespace

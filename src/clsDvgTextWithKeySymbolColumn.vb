''' <summary>
''' Makes every new cell a clsDvgTextWithKeySymbolCell and loads the key icon from resources once
''' per column; ImageWidth is the icon width the cells add to their left padding.
''' </summary>
Public Class clsDvgTextWithKeySymbolColumn
    Inherits DataGridViewTextBoxColumn


    Private mImageKey As Icon

    Public Sub New()

        Me.CellTemplate = New clsDvgTextWithKeySymbolCell()

        mImageKey = My.Resources.ImageResources.Key

    End Sub


    Public ReadOnly Property ImageKey As Icon
        Get
            Return mImageKey
        End Get
    End Property
    Public ReadOnly Property ImageWidth As Integer
        Get
            Return mImageKey.Size.Width
        End Get
    End Property

End Class

' Defines a text column whose cells are clsDvgTextAndImageCell and holds a column-wide image; a
' cell with no image of its own falls back to this one. Setting the image widens the default left
' padding to the image width so the cell text clears it.
Imports System.Windows.Forms

Public Class clsDvgTextAndImageColumn
    Inherits DataGridViewTextBoxColumn

    Private mImageValue As Image
    Private mImageSize As Size

    Public Sub New()

        Me.CellTemplate = New clsDvgTextAndImageCell()

    End Sub

    ''' <summary>
    ''' The image and its size are private to this class, so they are copied into the clone here.
    ''' </summary>
    Public Overrides Function Clone() As Object

        Dim dataGridViewColumn As clsDvgTextAndImageColumn = TryCast(MyBase.Clone(), clsDvgTextAndImageColumn)
        dataGridViewColumn.mImageValue = mImageValue
        dataGridViewColumn.mImageSize = mImageSize
        Return dataGridViewColumn

    End Function

    Public Property Image As Image
        Get
            Return mImageValue
        End Get
        Set(Value As Image)
            If mImageValue IsNot Value Then
                mImageValue = Value
                mImageSize = Value.Size
                ' Padding is adjusted only when an inherited style exists, while ImageSize records
                ' the new width in every case.
                If Me.InheritedStyle IsNot Nothing Then
                    Dim inheritedPadding As Padding = Me.InheritedStyle.Padding
                    DefaultCellStyle.Padding = New Padding(mImageSize.Width, inheritedPadding.Top, inheritedPadding.Right, inheritedPadding.Bottom)
                End If
            End If

        End Set
    End Property

    Private ReadOnly Property TextAndImageCellTemplate As clsDvgTextAndImageCell
        Get
            Return TryCast(CellTemplate, clsDvgTextAndImageCell)
        End Get
    End Property

    Friend ReadOnly Property ImageSize As Size
        Get
            Return mImageSize
        End Get
    End Property

End Class

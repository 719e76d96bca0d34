Imports System.Windows.Forms

Public Class clsDvgTextAndImageCell
    Inherits DataGridViewTextBoxCell

    Private mImageValue As Image
    Private mImageSize As Size

    Public Sub New()

        MyBase.New()

    End Sub

    ''' <summary>
    ''' Cells are created by cloning the column template, so the private image fields must be copied
    ''' or the new cells lose them.
    ''' </summary>
    Public Overrides Function Clone() As Object

        Dim dataGridViewCell As clsDvgTextAndImageCell = TryCast(MyBase.Clone(), clsDvgTextAndImageCell)
        dataGridViewCell.mImageValue = mImageValue
        dataGridViewCell.mImageSize = mImageSize
        Return dataGridViewCell

    End Function

    Public Property Image As Image
        Get
            If OwningColumn Is Nothing OrElse OwningTextAndImageColumn Is Nothing Then
                ' This situation occurs when the cell is a row for editing.
                Return mImageValue
            Else
                ' The Image property must fallback to the column value
                ' when this cell value is set to Nothing.
                If mImageValue IsNot Nothing Then
                    Return mImageValue
                Else
                    Return OwningTextAndImageColumn.Image
                End If
            End If

        End Get
        Set(Value As Image)
            If mImageValue IsNot Value Then
                mImageValue = Value
                ' Value must not be Nothing, because its Size is read. The cell's own Style
                ' padding then moves the text right by the image width.
                mImageSize = Value.Size
                Dim inheritedPadding As Padding = Me.InheritedStyle.Padding
                Style.Padding = New Padding(mImageSize.Width, inheritedPadding.Top, inheritedPadding.Right, inheritedPadding.Bottom)
                ' An image of the same size leaves the padding as it was, so the cell is repainted here.
                If DataGridView IsNot Nothing Then DataGridView.InvalidateCell(Me)
            End If
        End Set

    End Property

    Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics,
       ByVal clipBounds As System.Drawing.Rectangle,
       ByVal cellBounds As System.Drawing.Rectangle,
       ByVal rowIndex As Integer,
       ByVal cellState As DataGridViewElementStates,
       ByVal value As Object,
       ByVal formattedValue As Object,
       ByVal errorText As String,
       ByVal cellStyle As DataGridViewCellStyle,
       ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle,
       ByVal paintParts As DataGridViewPaintParts)

        ' Paint the base class version of the cell.
        ' (Note that the DataGridViewTextBoxCell.GetFormattedValue
        ' method is automatically implemented by DataGridViewCell
        ' to return the value converted to a string.)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)

        ' The image is drawn after the base paint so that it sits on top of the background.
        If Image IsNot Nothing Then
            ' Draw the image clipped to the cell.
            Dim container As System.Drawing.Drawing2D.GraphicsContainer = graphics.BeginContainer()
            graphics.SetClip(cellBounds)
            ' The image is drawn unscaled at the top-left corner and is not centered vertically,
            ' unlike the icon cells.
            graphics.DrawImageUnscaled(Image, cellBounds.Location)
            graphics.EndContainer(container)
        End If


    End Sub


    ' Convenience method that casts the OwningColumn property value
    ' to the type of this cell's owning column type.
    Private ReadOnly Property OwningTextAndImageColumn As clsDvgTextAndImageColumn
        Get
            Return TryCast(OwningColumn, clsDvgTextAndImageColumn)
        End Get
    End Property

End Class

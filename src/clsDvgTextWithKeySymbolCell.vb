' Paints a grid text cell whose value is a flag-and-text pair, shifting the text right by the key
' icon's width and drawing the key icon from the owning clsDvgTextWithKeySymbolColumn at the left
' edge only when the flag is set. If the value is not such a pair, or the column is of another
' type, nothing is painted at all.
Imports System.Windows.Forms

Friend Class clsDvgTextWithKeySymbolCell
    Inherits DataGridViewTextBoxCell


    Public Sub New()

        MyBase.New()

    End Sub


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

        Dim v As clsBooleanAndText
        Dim tc As clsDvgTextWithKeySymbolColumn
        Dim ic As Icon


        v = TryCast(value, clsBooleanAndText)
        tc = TryCast(OwningColumn, clsDvgTextWithKeySymbolColumn)
        ic = Nothing

        If v IsNot Nothing AndAlso tc IsNot Nothing Then
            ' The icon width is added to the existing left padding, so with 2 pixels of padding
            ' and a 16-pixel icon the text starts at 18 in keyed and unkeyed rows alike, keeping
            ' the names aligned.
            cellStyle.Padding = New Padding(cellStyle.Padding.Left + tc.ImageWidth, cellStyle.Padding.Top, cellStyle.Padding.Right, cellStyle.Padding.Bottom)

            ' get rid of alternate image rendering, since a.im.
            ' is defined by the cell valued
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, v.Text, v.Text, errorText, cellStyle, advancedBorderStyle, paintParts)

            If v.BooleanValue Then
                ic = tc.ImageKey

                ' Draw the image clipped to the cell.
                Dim container As System.Drawing.Drawing2D.GraphicsContainer = graphics.BeginContainer()
                graphics.SetClip(cellBounds)
                ' The icon is drawn at the cell's left edge and centred between its top and
                ' bottom.
                graphics.DrawIcon(ic, cellBounds.X, CInt((cellBounds.Y + cellBounds.Bottom - ic.Height) / 2))
                graphics.EndContainer(container)

            End If
        End If
    End Sub

End Class

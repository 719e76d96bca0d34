' Paints a grid text cell whose value is a flag-and-text pair as an icon followed by the text, and
' flips the flag on a click inside the icon area or on the space key. The owning
' clsDvgCheckboxTextColumn supplies the icon bounds ImageLeft and ImageRight and the checked and
' unchecked icons. After each flip the pair is stored back, the cell is repainted and a
' value-changed event is raised so the grid's handlers see the new state.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Friend Class clsDvgCheckboxTextCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()

        MyBase.New()

    End Sub

    ' Override the OnMouseClick event to select or toggle the value of the clicked cell.
    Protected Overrides Sub OnMouseClick(e As DataGridViewCellMouseEventArgs)

        MyBase.OnMouseClick(e)

        ' CType requires the owning column to be a clsDvgCheckboxTextColumn, because the clickable
        ' area comes from that column.
        Dim clickedColumn As clsDvgCheckboxTextColumn = CType(OwningColumn, clsDvgCheckboxTextColumn)

        ' e.X is relative to the cell and the range is half-open: with ImageLeft 2 and ImageRight
        ' 18, X 17 toggles while X 18 lands on the text and does nothing.
        If e.X >= clickedColumn.ImageLeft AndAlso e.X < clickedColumn.ImageRight Then
            Dim b As clsBooleanAndText
            ' The stored value is the pair itself; Toggle changes it in place, and SetValue stores
            ' it back so the grid registers the change.
            b = DirectCast(GetValue(e.RowIndex), clsBooleanAndText)
            b.Toggle()
            SetValue(e.RowIndex, b)
            DataGridView.InvalidateCell(e.ColumnIndex, e.RowIndex)
            RaiseCellValueChanged(New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs, rowIndex As Integer)

        MyBase.OnKeyDown(e, rowIndex)


        ' Toggle the check box if the user presses spacebar,
        ' and all selected checkbox cells have been changed.
        If e.KeyCode = Keys.Space Then
            Dim selectedRow As DataGridViewRow
            Dim b As clsBooleanAndText

            ' Space flips this column's cell in every selected row, not only the current one; each
            ' row flips on its own, so a mix of checked and unchecked rows stays mixed with each
            ' state inverted.
            For Each selectedRow In DataGridView.SelectedRows
                b = DirectCast(GetValue(selectedRow.Index), clsBooleanAndText)
                b.Toggle()
                SetValue(selectedRow.Index, b)
                DataGridView.InvalidateCell(ColumnIndex, selectedRow.Index)
                RaiseCellValueChanged(New DataGridViewCellEventArgs(ColumnIndex, selectedRow.Index))
            Next selectedRow

        End If

    End Sub

    'Paint the cell.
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
        Dim tc As clsDvgCheckboxTextColumn
        Dim ic As Icon


        v = TryCast(value, clsBooleanAndText)
        tc = TryCast(OwningColumn, clsDvgCheckboxTextColumn)
        ic = Nothing

        If v IsNot Nothing AndAlso tc IsNot Nothing Then
            ' Left padding becomes ImageRight so the base text starts after the icon area; only
            ' the style passed to this paint call is changed.
            cellStyle.Padding = New Padding(tc.ImageRight, cellStyle.Padding.Top, cellStyle.Padding.Right, cellStyle.Padding.Bottom)

            ' get rid of alternate image rendering, since a.im.
            ' is defined by the cell valued
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, v.Text, v.Text, errorText, cellStyle, advancedBorderStyle, paintParts)

            If v.BooleanValue Then
                ic = tc.ImageChecked
            Else
                ic = tc.ImageUnchecked
            End If

            ' When the column has no icon for the current state, only the text is drawn.
            If Not ic Is Nothing Then
                ' Draw the image clipped to the cell.
                Dim container As System.Drawing.Drawing2D.GraphicsContainer = graphics.BeginContainer()
                ' The container limits the clip to this cell, and EndContainer restores the
                ' previous clip for the rest of the grid's painting.
                graphics.SetClip(cellBounds)
                ' The icon sits ImageLeft pixels into the cell and is centred vertically: a cell
                ' from Y 100 to Bottom 122 with a 16-pixel icon gives (100 + 122 - 16) / 2 = 103.
                graphics.DrawIcon(ic, cellBounds.X + tc.ImageLeft, CInt((cellBounds.Y + cellBounds.Bottom - ic.Height) / 2))
                graphics.EndContainer(container)
            End If
        End If

    End Sub

End Class

' Draws a checkbox column with two icon resources in place of the standard checkbox cell. The
' column loads the icons and computes the icon's horizontal span from the cell padding. The cell
' uses that span both to draw the icon and to decide whether a click toggles the value. A click
' inside the span, or the Space key, flips the stored value, redraws the cell and raises the
' grid's value-changed event.
Imports System.Drawing.Drawing2D
Public Class clsDvgCheckboxColumn
	Inherits DataGridViewColumn
	Sub New()
		CellTemplate = New clsDvgCheckboxCell()
		mImageUnchecked = My.Resources.ImageResources.UnChecked
		mImageChecked = My.Resources.ImageResources.Checked
	End Sub

	Private mImageUnchecked As System.Drawing.Icon
	ReadOnly Property ImageUnchecked() As Icon
		Get
			Return mImageUnchecked
		End Get
	End Property

	Private mImageChecked As System.Drawing.Icon
	ReadOnly Property ImageChecked() As Icon
		Get
			Return mImageChecked
		End Get
	End Property

	ReadOnly Property ImageWidth() As Integer
		Get
			Return mImageChecked.Size.Width
		End Get
	End Property

	ReadOnly Property ImageLeft() As Integer
		Get
			' The icon starts 3 pixels right of the inherited left padding, measured from the
			' cell's left edge. With padding 2 and a 16-pixel icon, clicks count for x from 5 to
			' 20.
			Return InheritedStyle.Padding.Left + 3
		End Get
	End Property

	ReadOnly Property ImageRight() As Integer
		Get
			Return ImageLeft + mImageChecked.Size.Width
		End Get
	End Property
End Class

Friend Class clsDvgCheckboxCell
	Inherits DataGridViewCell
	Sub New()
		MyBase.New()
	End Sub

	Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
		Dim col As clsDvgCheckboxColumn
		MyBase.OnMouseClick(e)

		col = OwningColumn

		' e.X is relative to the cell, just like the column's span, so the two compare directly.
		If e.X >= col.ImageLeft AndAlso _
			 e.X < col.ImageRight Then
			Me.SetValue(MyBase.RowIndex, Not Me.GetValue(e.RowIndex))

			Me.DataGridView.InvalidateCell(e.ColumnIndex, e.RowIndex)

			Me.RaiseCellValueChanged(New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
		End If
	End Sub

	Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs, ByVal rowIndex As Integer)
		MyBase.OnKeyDown(e, rowIndex)

		' Space toggles this column's cell in every selected row, not only the current one. With
		' no rows selected, nothing changes.
		If e.KeyCode = Keys.Space Then
			For Each row As DataGridViewRow In DataGridView.SelectedRows
				Me.SetValue(row.Index, Not Me.GetValue(row.Index))

				Me.DataGridView.InvalidateCell(MyBase.ColumnIndex, row.Index)

				Me.RaiseCellValueChanged(New DataGridViewCellEventArgs(MyBase.ColumnIndex, row.Index))
			Next
		End If
	End Sub

	Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, _
		   ByVal clipBounds As System.Drawing.Rectangle, _
		   ByVal cellBounds As System.Drawing.Rectangle, _
		   ByVal rowIndex As Integer, _
		   ByVal cellState As DataGridViewElementStates, _
		   ByVal value As Object, _
		   ByVal formattedValue As Object, _
		   ByVal errorText As String, _
		   ByVal cellStyle As DataGridViewCellStyle, _
		   ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, _
		   ByVal paintParts As DataGridViewPaintParts)

		Dim dgcheckbox As clsDvgCheckboxColumn = TryCast(OwningColumn, clsDvgCheckboxColumn)

		Dim image As System.Drawing.Icon = Nothing

		' Scopes the clip set below to this container, so EndContainer undoes it before later
		' painting.
		Dim oldState As GraphicsContainer = graphics.BeginContainer

		graphics.SetClip(cellBounds)

		If DataGridView.Rows(rowIndex).Selected Then
			graphics.Clear(cellStyle.SelectionBackColor)
		Else
			graphics.Clear(cellStyle.BackColor)
		End If

		advancedBorderStyle.Right = DataGridViewAdvancedCellBorderStyle.None
		MyBase.PaintBorder(graphics, clipBounds, cellBounds, cellStyle, advancedBorderStyle)

		If value Then
			image = dgcheckbox.ImageChecked
		Else
			image = dgcheckbox.ImageUnchecked
		End If
		' (Y + Bottom - iconHeight) / 2 centres the icon vertically in absolute coordinates. For
		' example, Y 40, Bottom 62 and a 16-pixel icon give 43, leaving 3 pixels above and below.
		graphics.DrawIcon(image, cellBounds.X + dgcheckbox.ImageLeft, (cellBounds.Y + cellBounds.Bottom - image.Height) / 2)

		graphics.EndContainer(oldState)
	End Sub
End Class

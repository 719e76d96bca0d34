' Colours text cells by the row's bound object rather than by the cell value. If the row's
' DataBoundItem implements IEnabled and is disabled, the cell gets dim grey text on a ghost-white
' background and its own selection colours. Enabled rows only get black text. The column class
' installs this cell as its template.
Imports System.Drawing.Drawing2D
Public Class clsDvgBlackOrGrey_clsTableListItem_Cell
	Inherits DataGridViewTextBoxCell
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

		' An unbound row, or an item without IEnabled, yields Nothing here, so the style passes
		' through unchanged.
		Dim CellEnabled As IEnabled = TryCast(Me.DataGridView.Rows(rowIndex).DataBoundItem, IEnabled)

		If CellEnabled IsNot Nothing Then
			If CellEnabled.Enabled Then
				cellStyle.ForeColor = Color.Black
			Else
				cellStyle.ForeColor = Color.DimGray
				cellStyle.BackColor = Color.GhostWhite
				cellStyle.SelectionForeColor = Color.GhostWhite
				cellStyle.SelectionBackColor = Color.DarkGray
			End If


		End If


		MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, _
					 value, formattedValue, errorText, cellStyle, _
					 advancedBorderStyle, paintParts)

	End Sub


End Class

Public Class clsDvgBlackOrGrey_clsTableListItem_Column
	Inherits DataGridViewTextBoxColumn

	Sub New()
		CellTemplate = New clsDvgBlackOrGrey_clsTableListItem_Cell
	End Sub

End Class

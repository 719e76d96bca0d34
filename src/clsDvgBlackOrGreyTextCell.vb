''' <summary>
''' Paints a grid text cell whose bound value is a clsBooleanAndText: its text is drawn in black
''' when the flag is true and in dark grey otherwise. clsDvgBlackOrGreyTextColumn installs this cell
''' as its template, so every cell in such a column paints this way.
''' </summary>
Public Class clsDvgBlackOrGreyTextCell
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

		Dim CellInfo As clsBooleanAndText = TryCast(value, clsBooleanAndText)

		If CellInfo IsNot Nothing AndAlso CellInfo.BooleanValue Then
			cellStyle.ForeColor = Color.Black
		Else
			cellStyle.ForeColor = Color.DarkGray
		End If
		' For values of any other type, the base paint is skipped, so nothing is drawn at all, not
		' even the background or border.
		If CellInfo IsNot Nothing Then

			MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, _
						 CellInfo.Text, CellInfo.Text, errorText, cellStyle, _
						 advancedBorderStyle, paintParts)
		End If
	End Sub

End Class

Public Class clsDvgBlackOrGreyTextColumn
	Inherits DataGridViewTextBoxColumn

	Sub New()
		CellTemplate = New clsDvgBlackOrGreyTextCell
	End Sub

End Class

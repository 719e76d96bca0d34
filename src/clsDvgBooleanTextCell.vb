' Shows a boolean column as words: each cell reads the TrueText or FalseText from its owning
' clsDvgBooleanTextColumn and paints that string. The column's Clone override carries both strings
' into the copy.
Imports System.Drawing.Drawing2D
Public Class clsDvgBooleanTextCell
	Inherits DataGridViewTextBoxCell
	''' <summary>
	''' Shows the column's TrueText or FalseText in place of the stored boolean. The text is passed
	''' as both value and formattedValue, so the base cell never formats the boolean.
	''' </summary>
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

		' Implicit conversion: the cell relies on its owning column being a
		' clsDvgBooleanTextColumn to reach the two texts.
		Dim dgcTextCol As clsDvgBooleanTextColumn = OwningColumn

		Dim NewText As String
		' The value is converted to Boolean at run time. Nothing counts as False, so an empty cell
		' shows FalseText.
		If value Then

			NewText = dgcTextCol.TrueText
		Else
			NewText = dgcTextCol.FalseText
		End If

		MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, _
					 NewText, NewText, errorText, cellStyle, _
					 advancedBorderStyle, paintParts)
	End Sub

End Class

Public Class clsDvgBooleanTextColumn
	Inherits DataGridViewTextBoxColumn

	Sub New()
		CellTemplate = New clsDvgBooleanTextCell
	End Sub

	Public Overrides Function Clone() As Object
		' The base clone creates a new instance of this same type, so the cast holds. The base
		' clone does not carry these two texts, so they are copied by hand here.
		Dim dataGridViewColumn As clsDvgBooleanTextColumn = MyBase.Clone()
		dataGridViewColumn.TrueText = mTrueText
		dataGridViewColumn.FalseText = mFalseText
		Return dataGridViewColumn
	End Function

	Private mTrueText As String
	Property TrueText() As String
		Get
			Return mTrueText
		End Get
		Set(ByVal value As String)
			mTrueText = value
		End Set
	End Property

	Private mFalseText As String
	Property FalseText() As String
		Get
			Return mFalseText
		End Get
		Set(ByVal value As String)
			mFalseText = value
		End Set
	End Property


End Class

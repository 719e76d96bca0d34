' A text column that carries the same checked and unchecked icons and the same icon geometry as
' clsDvgCheckboxColumn for its clsDvgCheckboxTextCell template. The image starts at the inherited
' left padding plus 3 pixels and ends one checked-icon width further right.
Imports System.Drawing.Drawing2D
Public Class clsDvgCheckboxTextColumn
	Inherits DataGridViewTextBoxColumn

	Sub New()
		CellTemplate = New clsDvgCheckboxTextCell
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
			Return Me.InheritedStyle.Padding.Left + 3
		End Get
	End Property

	ReadOnly Property ImageRight() As Integer
		Get
			Return ImageLeft + mImageChecked.Size.Width
		End Get
	End Property

End Class

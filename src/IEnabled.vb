''' <summary>
''' A list item that can be shown greyed out and not selectable.
''' </summary>
Friend Interface IEnabled
    ReadOnly Property Enabled As Boolean
End Interface

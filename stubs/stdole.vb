' Stands in for stdole, the COM library "OLE Automation": StdPicture is only the type of a field.
Namespace Global.stdole
    Public Class StdPicture
    End Class
End Namespace

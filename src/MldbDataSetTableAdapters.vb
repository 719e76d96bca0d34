' SKELETON - owned by the DB helper, to be replaced.
Imports System.Data.OleDb
Namespace MldbDataSetTableAdapters
    Partial Public Class mldbLanguagesTableAdapter
        Friend Property Connection As OleDbConnection
        Public Function Fill(ByVal t As DataTable) As Integer
            Return 0
        End Function
        Public Function Update(ByVal r As DataRow) As Integer
            Return 0
        End Function
    End Class
    Partial Public Class mldbColumnsTableAdapter
        Inherits mldbLanguagesTableAdapter
    End Class
    Partial Public Class mldbTextsTableAdapter
        Inherits mldbLanguagesTableAdapter
    End Class
    Partial Public Class mldbAttributesTableAdapter
        Inherits mldbLanguagesTableAdapter
    End Class
End Namespace

Imports System.Data.OleDb

''' <summary>
''' The open database: frmConnect fills these through ShowConnectDialog's ByRef arguments.
''' </summary>
Friend Module modGlobal
    Friend AdoNetConnection As OleDbConnection
    Friend dsMldb As MldbDataSet
    Friend AdoConnection As ADODB.Connection
End Module

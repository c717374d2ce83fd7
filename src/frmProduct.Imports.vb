Imports CrystalDecisions.CrystalReports.Engine
Imports System.Math
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class frmProduct
    Inherits System.Windows.Forms.Form

End Class

Imports MySql.Data.MySqlClient
Imports System.Management
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmCRMIndividual
    Inherits System.Windows.Forms.Form

End Class

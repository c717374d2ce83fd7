Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmCRMCompany
	Inherits System.Windows.Forms.Form
End Class

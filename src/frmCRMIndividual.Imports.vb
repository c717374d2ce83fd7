Imports System.Object
Imports Microsoft.VisualBasic
Imports MySql.Data.MySqlClient

Partial Public Class frmCRMIndividual
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class

Option Strict Off
Option Explicit On

Partial Public Class frmCRMIndividual
	Inherits System.Windows.Forms.Form

#Region "Fields"

#End Region
End Class

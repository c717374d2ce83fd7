' Stand-in for Crystal Reports, which cannot be had here: only the CrystalDecisions types and
' members that the program calls. No .rpt renderer exists, so the viewer lists the tables of the
' data set that the report is given.
Imports System.Data
Imports System.Windows.Forms

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Private strFileName As String = ""
        Private dsData As DataSet

        ''' <summary>The template path; the stand-in only keeps it.</summary>
        Public ReadOnly Property FileName() As String
            Get
                Return strFileName
            End Get
        End Property

        Public ReadOnly Property DataSource() As DataSet
            Get
                Return dsData
            End Get
        End Property

        Public Sub Load(ByVal strPath As String)
            If Not System.IO.File.Exists(strPath) Then
                Throw New System.IO.FileNotFoundException("Report template not found", strPath)
            End If
            strFileName = strPath
        End Sub

        Public Sub SetDataSource(ByVal ds As DataSet)
            dsData = ds
        End Sub
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Panel

        Private objReportSource As Object
        Private intActiveViewIndex As Integer = -1
        Private blnDisplayGroupTree As Boolean

        Public Property ActiveViewIndex() As Integer
            Get
                Return intActiveViewIndex
            End Get
            Set(ByVal Value As Integer)
                intActiveViewIndex = Value
            End Set
        End Property

        Public Property DisplayGroupTree() As Boolean
            Get
                Return blnDisplayGroupTree
            End Get
            Set(ByVal Value As Boolean)
                blnDisplayGroupTree = Value
            End Set
        End Property

        ''' <summary>Setting a ReportDocument shows one grid per table of its data set.</summary>
        Public Property ReportSource() As Object
            Get
                Return objReportSource
            End Get
            Set(ByVal Value As Object)
                objReportSource = Value
                Controls.Clear()
                Dim rep As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(Value, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                If rep Is Nothing OrElse rep.DataSource Is Nothing Then Exit Property
                Dim intTop As Integer = 0
                For Each dt As DataTable In rep.DataSource.Tables
                    Dim grd As New DataGridView
                    grd.Name = "grd" & dt.TableName
                    grd.ReadOnly = True
                    grd.DataSource = dt
                    grd.SetBounds(0, intTop, Math.Max(Width - 20, 100), 200)
                    Controls.Add(grd)
                    intTop += 205
                Next
                intActiveViewIndex = 0
            End Set
        End Property
    End Class

End Namespace

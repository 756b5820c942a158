' Stand-in for the Crystal Reports engine and viewer, which no package registry serves.
' It holds only the members the program calls; the viewer shows, as plain text, which report
' and which records were asked for instead of rendering the report.
Namespace CrystalDecisions.Shared
    Public Class ConnectionInfo
        Public Property ServerName As String
        Public Property DatabaseName As String
        Public Property UserID As String
        Public Property Password As String
        Public Property IntegratedSecurity As Boolean
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class Table
        Public Property LogOnInfo As CrystalDecisions.Shared.TableLogOnInfo

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As CrystalDecisions.Shared.TableLogOnInfo)
            Me.LogOnInfo = logOnInfo
        End Sub
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New List(Of Table)
    End Class

    Public Class ReportDocument
        Public Property RecordSelectionFormula As String = ""
        Public ReadOnly Property Database As New Database
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits TextBox

        Private zoomLevel As Integer = 100

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
        End Sub

        Public Property ReportSource As Object

        Public Sub Zoom(ByVal level As Integer)
            zoomLevel = level
        End Sub

        Public Sub RefreshReport()
            Dim report As CrystalDecisions.CrystalReports.Engine.ReportDocument = ReportSource
            Text = report.GetType().Name & vbCrLf & report.RecordSelectionFormula & vbCrLf & zoomLevel & "%"
        End Sub
    End Class
End Namespace

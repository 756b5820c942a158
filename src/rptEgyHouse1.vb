Imports CrystalDecisions.CrystalReports.Engine

Namespace House
Public Class rptEgyHouse1
    Inherits ReportClass

End Class
End Namespace

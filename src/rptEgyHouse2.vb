Imports CrystalDecisions.CrystalReports.Engine

Namespace House
Public Class rptEgyHouse2
    Inherits ReportClass

End Class
End Namespace

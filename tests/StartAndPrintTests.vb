''' <summary>
''' Checks that the program starts at the login screen and that each print button shows its report
''' filtered by name. The first test creates the application object by reflection and calls
''' OnCreateMainForm itself, as the program does at start. The print tests enter names containing an
''' apostrophe and check the resulting selection formula.
''' </summary>
Public Class StartAndPrintTests
    <Fact>
    Public Sub TheProgramStartsAtTheLoginScreen()
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim type = GetType(frmHouseLogin).Assembly.GetType("My.MyApplication")
        Dim app = Activator.CreateInstance(type, True)
        type.GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Assert.IsType(Of frmHouseLogin)(type.GetProperty("MainForm", flags).GetValue(app))
    End Sub

    <Fact>
    Public Sub PrintingAPropertyShowsTheReportForItsOwner()
        Dim properties As New frmHouse1
        properties.Show()
        properties.TEXT2.Text = "O'Neil"
        properties.PRINTBUTTON.PerformClick()
        Pump()
        Dim report = CType(OpenForm(Of frmPRINT)().CrystalReportViewer1.ReportSource, rptEgyHouse1)
        ' Worked example: O'Neil becomes 'O''Neil', so the apostrophe is doubled and does not end
        ' the quoted value in the formula.
        Assert.Equal("{THOUSE1.A2} like 'O''Neil'", report.RecordSelectionFormula)
        properties.Close()
    End Sub

    <Fact>
    Public Sub PrintingARentalShowsTheReportForItsTenant()
        Dim rentals As New frmHouse2
        rentals.Show()
        rentals.TEXT2.Text = "D'Arcy"
        rentals.PRINTBUTTON.PerformClick()
        Pump()
        Dim viewer = OpenForm(Of frmPRINT)().CrystalReportViewer1
        Assert.Equal("{THOUSE2.B2} like 'D''Arcy'", CType(viewer.ReportSource, rptEgyHouse2).RecordSelectionFormula)
        Assert.Contains("rptEgyHouse2", viewer.Text)
        rentals.Close()
    End Sub
End Class

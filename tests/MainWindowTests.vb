Imports System.IO

Public Class MainWindowTests
    ''' <summary>
    ''' Sets M1 and M2 to True before the window is built, then pumps so the messages queued by
    ''' showing it are handled before the test touches it.
    ''' </summary>
    Private Function OpenMain() As frmHouseMain
        M1 = True : M2 = True
        Dim main As New frmHouseMain
        main.Show()
        Pump()
        Return main
    End Function

    ''' <summary>
    ''' Gives an empty array when BACKUPFOLDER is absent, so callers can loop over the result or
    ''' pass it to Assert.Single without checking first.
    ''' </summary>
    Private Function BackupFiles() As String()
        Dim folder = Path.Combine(Application.StartupPath, "BACKUPFOLDER")
        Return If(Directory.Exists(folder), Directory.GetFiles(folder), New String() {})
    End Function

    ''' <summary>
    ''' Opens a backup file directly as an SQLite database, so a count here shows the backup holds
    ''' the rows themselves.
    ''' </summary>
    Private Function RowsIn(ByVal backup As String, ByVal table As String) As Long
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & backup), cmd = conn.CreateCommand()
            conn.Open()
            cmd.CommandText = "SELECT COUNT(*) FROM " & table
            Return CLng(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' Leaves exactly one row in each table, so a later count of 1 means the data survived and a
    ''' count of 0 means it was cleared.
    ''' </summary>
    Private Sub AddOneOfEach()
        Sql("DELETE FROM THOUSE1") : Sql("DELETE FROM THOUSE2")
        Sql("INSERT INTO THOUSE1 (A1, A2) VALUES (1, @p0)", "Samir")
        Sql("INSERT INTO THOUSE2 (B1, B2) VALUES (1, @p0)", "Laila")
    End Sub

    <Fact>
    Public Sub TheContextMenuBackupWritesTheDatabaseBesideTheProgram()
        AddOneOfEach()
        ' Old backups are deleted first so Assert.Single sees only the file this click writes.
        For Each old In BackupFiles() : File.Delete(old) : Next
        Dim main = OpenMain()
        main.CMENU6.PerformClick()
        Dim backup = Assert.Single(BackupFiles())
        Assert.Equal(1L, RowsIn(backup, "THOUSE1"))
        Assert.Equal(1L, RowsIn(backup, "THOUSE2"))
        ' Hiding rather than closing leaves the window open but invisible, and OpenForm, which
        ' takes only visible forms, then skips it in later tests.
        main.Hide()
    End Sub

    <Fact>
    Public Sub NewFileEmptiesBothTablesOnYesAndKeepsThemOnNo()
        AddOneOfEach()
        Dim main = OpenMain()
        BUTTON1 = True
        Dim properties As New frmHouse1
        properties.Show()
        ' Only the last message box text is checked, so any prompts shown before the stop message
        ' do not matter.
        Using answer As New MessageBoxAnswer(DialogResult.No)
            main.MENU1007.PerformClick()
            Assert.Equal("تم ايقاف العملية ", answer.Texts.Last())
        End Using
        Assert.Equal(1, Sql("SELECT * FROM THOUSE1").Rows.Count)
        ' Clearing old backups here means the single file found after Yes comes from that click,
        ' and it still holds the THOUSE2 row, so the backup is taken before the tables are
        ' emptied.
        For Each old In BackupFiles() : File.Delete(old) : Next
        Using answer As New MessageBoxAnswer(DialogResult.Yes)
            main.MENU1007.PerformClick()
        End Using
        Assert.Equal(0, Sql("SELECT * FROM THOUSE1").Rows.Count)
        Assert.Equal(0, Sql("SELECT * FROM THOUSE2").Rows.Count)
        Assert.Equal(1L, RowsIn(Assert.Single(BackupFiles()), "THOUSE2"))
        ' A screen left open still saves afterwards.
        properties.ADDBUTTON.PerformClick()
        properties.TEXT2.Text = "Rami"
        properties.SAVEBUTTON.PerformClick()
        Assert.Equal(1, Sql("SELECT * FROM THOUSE1 WHERE A2 = @p0", "Rami").Rows.Count)
        properties.Close()
        main.Hide()
    End Sub

    <Fact>
    Public Sub NewFileKeepsTheTablesWhenTheBackupFails()
        AddOneOfEach()
        Dim folder = Path.Combine(Application.StartupPath, "BACKUPFOLDER")
        ' A plain file put where the folder belongs makes the backup step fail, because a
        ' directory cannot be created under a name a file already holds; Finally deletes that file
        ' again.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        File.WriteAllText(folder, "")
        Try
            Dim main = OpenMain()
            Using answer As New MessageBoxAnswer(DialogResult.Yes)
                main.MENU1007.PerformClick()
                ' Skip(1) leaves out the first box this click opens, so only the failure text and
                ' the stop text after it are compared, in that order.
                Assert.Equal({"فشل البرنامج فى عمل نسخة احتياطية من قاعدة البيانات", "تم ايقاف العملية "}, answer.Texts.Skip(1))
            End Using
            ' Both counts staying at 1 show the tables are left untouched when the backup fails.
            Assert.Equal(1, Sql("SELECT * FROM THOUSE1").Rows.Count)
            Assert.Equal(1, Sql("SELECT * FROM THOUSE2").Rows.Count)
            main.Hide()
        Finally
            File.Delete(folder)
        End Try
    End Sub

    <Fact>
    Public Sub TheAutomaticBackupRunsWhenItsTickComes()
        For Each old In BackupFiles() : File.Delete(old) : Next
        ' Both mykey values are deleted in Finally, so a failed assertion cannot leave automatic
        ' backup switched on for later tests.
        mykey.SetValue("BACKUPTIME", "YES")
        mykey.SetValue("BACKUPCOMBO", "2")
        Try
            Dim main = OpenMain()
            ' Ticks come every 10 seconds; a shorter interval brings the third one sooner.
            main.Timer3.Interval = 50
            ' 1500 ms at a 50 ms interval allows about 30 ticks, well past the third, yet exactly
            ' one backup file is expected.
            Pump(1500)
            Assert.Single(BackupFiles())
            main.Hide()
        Finally
            mykey.DeleteValue("BACKUPTIME")
            mykey.DeleteValue("BACKUPCOMBO")
        End Try
    End Sub

    <Fact>
    Public Sub TheMainWindowWarnsWhenHousedbIsNotOnTheServer()
        ' HOUSE_STATE must be set. The file is moved aside rather than deleted so Finally can put
        ' it back even when an assertion fails, and the last check proves the attach succeeds
        ' again afterwards.
        Dim database = Path.Combine(Environment.GetEnvironmentVariable("HOUSE_STATE"), "data", "HOUSEDB.db")
        File.Move(database, database & ".away")
        Try
            Using answer As New MessageBoxAnswer(DialogResult.OK)
                Assert.False(GETATTACHDATABASENAME())
                ' Assert.Single also requires that exactly one message box opened during the
                ' failed check.
                Assert.Contains("'HOUSEDB'غير متصلة بالسرفر", Assert.Single(answer.Texts))
            End Using
        Finally
            File.Move(database & ".away", database)
        End Try
        Assert.True(GETATTACHDATABASENAME())
    End Sub

    <Fact>
    Public Sub TheCalculatorAndTheDateAndTimeSettingsStartFromThePath()
        Dim main = OpenMain()
        main.CMENU1.PerformClick()
        main.TBUTTON2.PerformClick()
        ' The wait gives both external programs time to start before /proc is searched.
        Pump(1500)
        For Each program In {"xcalc", "xclock"}
            ' Read from /proc: Mono's process list leaves out what this test started.
            Dim started = IO.Directory.GetDirectories("/proc").Where(Function(d) File.Exists(d & "/comm") AndAlso File.ReadAllText(d & "/comm").Trim() = program).ToList()
            Assert.NotEmpty(started)
            ' Each /proc entry is named by its process id, so the folder name converts straight to
            ' the id to kill, and no started program outlives the test.
            For Each folder In started : Process.GetProcessById(CInt(Path.GetFileName(folder))).Kill() : Next
        Next
        main.Hide()
    End Sub

    <Fact>
    Public Sub TheStatusBarClockAndTheKeyboardButtonsWork()
        Dim main = OpenMain()
        ' The 2200 ms wait must be long enough for TSL1 to reach 2 and for the clock and date
        ' labels to be filled.
        Pump(2200)
        Assert.True(CInt(main.TSL1.Text) >= 2)
        Assert.Matches("^\d\d:\d\d:\d\d ", main.TSL4.Text)
        Assert.EndsWith(Now.Year.ToString(), main.TSL5.Text)
        ' Only the last four characters of TSL6 are converted, so they must be digits or CInt
        ' throws.
        Assert.True(CInt(Right(main.TSL6.Text, 4)) < 1500)
        ' TBUTTON3 and TBUTTON4 work as a pair: clicking one disables it and enables the other.
        main.TBUTTON3.PerformClick()
        Assert.False(main.TBUTTON3.Enabled)
        Assert.True(main.TBUTTON4.Enabled)
        main.TBUTTON4.PerformClick()
        Assert.True(main.TBUTTON3.Enabled)
        Assert.False(main.TBUTTON4.Enabled)
        main.Hide()
    End Sub

    <Fact>
    Public Sub LogOutTurnsTheMenusOffAndLogInOpensANewMainWindow()
        Dim main = OpenMain()
        ' CMENU14 disables all four menus on the same window; MENU1015 then disposes it and a
        ' login screen appears.
        main.CMENU14.PerformClick()
        Assert.False(main.MAIN1.Enabled Or main.MAIN2.Enabled Or main.CMAIN1.Enabled Or main.CMAIN2.Enabled)
        main.MENU1015.PerformClick()
        Pump()
        Assert.True(main.IsDisposed)
        ' A visible tray icon stays in the tray after its window is disposed.
        Assert.False(main.NotifyIcon1.Visible)
        Dim login = OpenForm(Of frmHouseLogin)()
        login.TEXT1.Text = "admin"
        login.TEXT2.Text = "admin"
        login.ENTERBUTTON.PerformClick()
        Pump()
        ' The old window is disposed and earlier tests hid theirs, so the last visible main window
        ' is the one this login opened.
        Dim again = OpenForm(Of frmHouseMain)()
        Assert.True(again.MAIN1.Enabled And again.MAIN2.Enabled)
        again.Hide()
        login.Dispose()
    End Sub
End Class

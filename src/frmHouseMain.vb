' Runs the program's main window. It enables menus from the M1 and M2 flags, shows a running
' session clock and the date every second, and backs up the HOUSEDB database either on demand or
' after a set number of Timer3 ticks. Emptying the data goes through MENU1007. That handler first
' calls the backup handler MENU1006, then deletes the THOUSE1 and THOUSE2 rows through NEWFILE
' only when the shared BACKUPFAILED flag is false. Context-menu handlers forward to the matching
' MENU handler, and every handler runs under On Error Resume Next, so a failing step is skipped
' and the next one still runs.
Imports System.Data.SqlClient
Namespace House
Public Class frmHouseMain
    Private WithEvents BS As New BindingSource
    Private WithEvents BMB As BindingManagerBase
    Private HCal As New System.Globalization.HijriCalendar
    Public sName1 As String
    ''' <summary>
    ''' Each top-level menu and its context-menu twin share one flag: MAIN1 and CMAIN1 follow M1,
    ''' and MAIN2 and CMAIN2 follow M2. Callers set the flags before calling this.
    ''' </summary>
    Private Sub SHOWMENU()
        On Error Resume Next
        MAIN1.Enabled = M1
        MAIN2.Enabled = M2
        CMAIN1.Enabled = M1
        CMAIN2.Enabled = M2
    End Sub

    ''' <summary>
    ''' The shared connection is released and the tray icon hidden before End, because End stops the
    ''' whole application, not only this form.
    ''' </summary>
    Private Sub frmHouseMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Application.DoEvents()
        SqlConnection1.Dispose()
        NotifyIcon1.Visible = False
        End
    End Sub

    Private Sub frmHouseMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        Application.DoEvents()

        GETATTACHDATABASENAME()

        TBUTTON3.Enabled = True
        TBUTTON4.Enabled = True
        SHOWMENU()
        ' Values other than the expected ones fall through both branches below. A NEWEVENTS value
        ' other than YES or NO leaves Timer2 as it was, and a LANGUAGE value other than ARABIC or
        ' ENGLISH leaves the input language unchanged.
        Dim NEWEVENTS As String = mykey.GetValue("NEWEVENTS", "NO")
        Dim LANGU As String = mykey.GetValue("LANGUAGE", "ARABIC")
        If NEWEVENTS = "YES" Then
            Timer2.Start()
        ElseIf NEWEVENTS = "NO" Then
            Timer2.Stop()
        End If

        If LANGU = "ARABIC" Then
            InputLanguage.CurrentInputLanguage = InputLanguage.InstalledInputLanguages(1)   'Arabic
        ElseIf LANGU = "ENGLISH" Then
            InputLanguage.CurrentInputLanguage = InputLanguage.InstalledInputLanguages(0)   'English
        End If

    End Sub
    Private Sub TBUTTON2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBUTTON2.Click
        On Error Resume Next
        Shell("rundll32.exe shell32.dll,Control_RunDLL timedate.cpl")

    End Sub
    Private Sub TBUTTON3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBUTTON3.Click
        On Error Resume Next

        InputLanguage.CurrentInputLanguage = InputLanguage.InstalledInputLanguages(1)
        ' The two buttons are kept opposite, so only the button for the language not in use is
        ' enabled.
        TBUTTON3.Enabled = False
        TBUTTON4.Enabled = True
    End Sub
    Private Sub TBUTTON4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBUTTON4.Click
        On Error Resume Next
        InputLanguage.CurrentInputLanguage = InputLanguage.InstalledInputLanguages(0)
        TBUTTON3.Enabled = True
        TBUTTON4.Enabled = False
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Application.DoEvents()

        ' Worked example: with MMM at 59 and SSS at 59, one tick makes SSS 60, so MMM becomes 60
        ' and SSS becomes 1. The hour check below then runs in the same tick, raising HHH and
        ' showing 0 minutes.
        SSS += 1
        TSL1.Text = SSS
        ' TSL1 is written before this check, so it shows 60 before SSS restarts at 1.
        If SSS = 60 Then
            MMM += 1
            SSS = 1
            TSL2.Text = MMM
        End If
        If MMM = 60 Then

            HHH += 1
            MMM = 0
            TSL2.Text = MMM
            TSL3.Text = HHH
        End If

        Dim dtCurrent As DateTime
        dtCurrent = DateTime.Now
        ' The thread culture is set on every tick, so the two Format calls below use ar-EG month
        ' names and AM/PM markers. TSL6 is instead formatted with the ar-SA culture passed in,
        ' including that culture's own calendar.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("ar-EG")
        Dim ArabicCulture As New System.Globalization.CultureInfo("ar-SA")

        TSL4.Text = Format(Now, "hh:mm:ss tt")
        TSL5.Text = Format(Now, "dd--MMMM--yyyy")
        TSL6.Text = dtCurrent.ToString("dd--MMMMM--yyyy", ArabicCulture)
        NotifyIcon1.Text = "مدير العقارات"
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        On Error Resume Next
        Application.DoEvents()

        ' The settings are reread on each tick, so a change takes effect without a restart. k is
        ' compared with the BACKUPCOMBO string through numeric conversion and is never reset here.
        ' With the default of 60, the backup runs when k is 60, which is the 61st tick since k
        ' started at 0.
        Dim BACKUPTIME As String = mykey.GetValue("BACKUPTIME", "NO")
        Dim BACKUPCOMBO As String = mykey.GetValue("BACKUPCOMBO", "60")
        If BACKUPTIME = "YES" And k = BACKUPCOMBO Then
            Timer3.Enabled = True
            MENU1006_Click(sender, e)
        ElseIf BACKUPTIME <> "YES" Then
            ' Timer3 stops only when the automatic backup is off; else it counts on to BACKUPCOMBO.
            Timer3.Enabled = False
        End If
        k += 1

    End Sub

    Private Sub MENU1001_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MENU1001.Click
        On Error Resume Next
        Shell("Calc.exe", AppWinStyle.NormalFocus)
    End Sub


    Private Sub MENU1005_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MENU1005.Click
        On Error Resume Next
        Dim frmO As New frmHouseUsers
        frmO.Show()
    End Sub
    ''' <summary>
    ''' Deletes every row of the named table over a connection opened and closed within this call.
    ''' TABLE is placed into the SQL text as a table name, and MENU1007 passes literal names.
    ''' </summary>
    Private Sub NEWFILE(ByVal TABLE As String)
        On Error Resume Next


        Dim MYCON As New SqlConnection(constring3)

        Dim MYCOM As New SqlCommand
        MYCOM.CommandType = CommandType.Text
        MYCOM.Connection = MYCON
        If MYCON.State = ConnectionState.Open Then MYCON.Close()
        MYCON.Open()

        Dim MYCOMTEXT As String = "DELETE  FROM " & TABLE

        MYCOM.CommandText = MYCOMTEXT
        MYCOM.ExecuteNonQuery()

        MYCON.Close()
    End Sub
    Private Sub MENU1006_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MENU1006.Click
        On Error Resume Next

        Dim SAVECON As New SqlConnection(constring3)

        Dim COMSAVE As New SqlCommand
        COMSAVE.CommandType = CommandType.Text
        COMSAVE.Connection = SAVECON
        If SAVECON.State = ConnectionState.Open Then SAVECON.Close()
        SAVECON.Open()

        ' WITH INIT overwrites any backup sets already in the target file. The file name carries
        ' the time down to the minute, so two backups in the same minute go to one file and only
        ' the later one remains.
        COMSAVE.CommandText = "backup database HOUSEDB to disk=@PATHFILE with init"

        Dim FILEBACKUP As String = Format(Now, "dd-MM-yyyy-hh-mm-tt")
        ' CreateDirectory does nothing when the folder already exists, so it can run before every
        ' backup.
        System.IO.Directory.CreateDirectory(Application.StartupPath & "\BACKUPFOLDER")
        COMSAVE.Parameters.Add("@PATHFILE", SqlDbType.NVarChar, 255).Value = Application.StartupPath & "\BACKUPFOLDER\GALVETRA" & FILEBACKUP & ".dmp"

        ' Err is not cleared between steps, so an error from opening the connection or creating
        ' the folder also counts as a failed backup below.
        COMSAVE.ExecuteNonQuery()
        ' MENU1007 reads BACKUPFAILED, so the tables are not emptied without a backup.
        BACKUPFAILED = Err.Number <> 0
        If BACKUPFAILED Then MessageBox.Show("فشل البرنامج فى عمل نسخة احتياطية من قاعدة البيانات", "نسخة احتياطية", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)

        SAVECON.Dispose()

    End Sub

    Private Sub MENU1007_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MENU1007.Click
        On Error Resume Next
        ' The backup in MENU1006 runs whichever answer is chosen, before FLAG5 is tested. The
        ' tables are emptied only for Yes with a backup that raised no error; every other case
        ' shows the stopped message.
        Dim FLAG5 As Integer = MessageBox.Show("سيتم انشاء نسخه احتياطية من قاعدة البيانات الحالية" & vbCrLf & vbCrLf & "و مسح جميع بيانات الجداول الموجودة بالقاعده موافق؟", _
                                          "ملف جديد", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, _
                                           MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
        MENU1006_Click(sender, e)
        If FLAG5 = vbYes And Not BACKUPFAILED Then
            Me.Cursor = Cursors.WaitCursor
            NEWFILE("THOUSE1")
            NEWFILE("THOUSE2")
            SqlConnection1.Close()
            Me.Cursor = Cursors.Default
        Else
            MessageBox.Show("تم ايقاف العملية ", "ملف جديد", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                                           MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
            Exit Sub
        End If


    End Sub

    Private Sub MENU1008_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MENU1008.Click
        On Error Resume Next
        Dim frmO As New frmHouse1
        frmO.Show()

    End Sub

    Private Sub MENU1009_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MENU1009.Click
        On Error Resume Next
        Dim frmO As New frmHouse2
        frmO.Show()
    End Sub

    Private Sub MENU1014_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MENU1014.Click
        On Error Resume Next
        ' Clearing M1 and M2 before SHOWMENU disables both menu groups. MENU1014 and MENU1015 then
        ' swap their enabled states, so only MENU1015 can be chosen next.
        BUTTON1 = False
        BUTTON2 = False
        BUTTON3 = False
        M1 = False
        M2 = False
        SHOWMENU()
        MENU1014.Enabled = False
        MENU1015.Enabled = True
    End Sub

    Private Sub MENU1015_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MENU1015.Click
        On Error Resume Next
        ' The tray icon is hidden first so it does not remain in the notification area once this
        ' form is disposed and the login form takes over.
        NotifyIcon1.Visible = False
        Me.Dispose()
        Dim frmO As New frmHouseLogin
        frmO.Show()
        MENU1014.Enabled = True
        MENU1015.Enabled = False

    End Sub

    ''' <summary>
    ''' Each CMENU handler forwards to the MENU handler with the same number, so the context menu
    ''' and the main menu share one code path.
    ''' </summary>
    Private Sub CMENU1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMENU1.Click
        On Error Resume Next
        MENU1001_Click(sender, e)
    End Sub

    Private Sub CMENU5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMENU5.Click
        On Error Resume Next
        MENU1005_Click(sender, e)
    End Sub

    Private Sub CMENU6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMENU6.Click
        On Error Resume Next
        MENU1006_Click(sender, e)
    End Sub

    Private Sub CMENU7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMENU7.Click
        On Error Resume Next
        MENU1007_Click(sender, e)
    End Sub

    Private Sub CMENU8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMENU8.Click
        On Error Resume Next
        MENU1008_Click(sender, e)
    End Sub

    Private Sub CMENU9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMENU9.Click
        On Error Resume Next
        MENU1009_Click(sender, e)
    End Sub

    Private Sub CMENU14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMENU14.Click
        On Error Resume Next
        MENU1014_Click(sender, e)
    End Sub

    Private Sub CMENU15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMENU15.Click
        On Error Resume Next
        MENU1015_Click(sender, e)
    End Sub

    ''' <summary>
    ''' All three start at 0 and live only as long as this form. SSS holds seconds, MMM minutes and
    ''' HHH hours of the session clock driven by Timer1.
    ''' </summary>
    Private MMM, HHH, SSS As Long
    Private k As Integer
    ''' <summary>
    ''' Set by MENU1006 after every backup attempt and read by MENU1007; it keeps the last result
    ''' until the next attempt.
    ''' </summary>
    Private BACKUPFAILED As Boolean

End Class
End Namespace

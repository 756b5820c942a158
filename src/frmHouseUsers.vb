Imports System.Data.SqlClient

Namespace House
Public Class frmHouseUsers

    ''' <summary>
    ''' Holds the USERS table of ds, and its Position is the current-record index that every method
    ''' here uses. The text boxes and check boxes are not bound to it: DISPLAYRECORD copies the row
    ''' at this position into them by hand.
    ''' </summary>
    Private WithEvents BS As New BindingSource
    ''' <summary>
    ''' Set to True by SEARCHUSERS when the typed USR2 value already exists in USERS.
    ''' SAVEBUTTON_Click and EDITBUTTON_Click check it and stop when it is set.
    ''' </summary>
    Dim flag As Boolean = False

    Private Sub frmHouseUsers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' SqlConnection1 is shared with the other screens, so it is closed, not disposed.
        SqlConnection1.Close()
    End Sub

    ''' <summary>
    ''' Reloads the whole USERS table into ds and resets the display. Save, edit and delete also
    ''' call it after writing to the database, so the grid state always comes from a fresh query
    ''' rather than from local edits.
    ''' </summary>
    Private Sub frmHouseUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load
        On Error Resume Next
        SqlConnection1.ConnectionString = constring3
        ' Constraints stay off while the table is refilled and come back on after the fill, so a
        ' fill that breaks a table constraint does not throw halfway through.
        ds.EnforceConstraints = False
        SqlConnection1.Open()

        Dim SQL As String = "SELECT * FROM USERS ORDER BY USR1"

        SqlDataAdapter1 = New SqlDataAdapter(SQL, SqlConnection1)

        ' Fill adds rows to what ds already holds, so without this clear every reload would add
        ' the table again on top of the old rows.
        ds.Clear()

        SqlDataAdapter1.Fill(ds, "USERS")
        BS.DataSource = ds
        BS.DataMember = "USERS"
        ds.EnforceConstraints = True
        SqlDataAdapter1.Dispose()
        SqlConnection1.Close()
        ' Refreshes the position label, the navigation buttons and the field contents for whatever
        ' position BS holds after the reload.
        RecordCount()
    End Sub

    Private Sub RecordCount()
        On Error Resume Next
        ' A stored record is shown again, so a refused save no longer stops EDITBUTTON.
        flag = False
        Dim FirstRecord As Boolean = False
        Dim LastRecord As Boolean = False
        Dim TotalRecords As Integer = 0
        Dim CurrentRecord As Integer = 0
        TotalRecords = BS.Count
        ' On an empty table Position is -1, so the label reads 0 of 0.
        CurrentRecord = BS.Position + 1
        RECORDSLABEL.Text = CurrentRecord.ToString & " من " & TotalRecords.ToString


        ' FirstRecord means "there is a record before this one". For example, at position 0 the
        ' First and Previous buttons are disabled.
        If BS.Position > 0 Then FirstRecord = True


        ' LastRecord means "there is a record after this one". With 3 rows at position 2, 2 < 2 is
        ' false, so Next and Last are disabled.
        If BS.Position < ds.Tables("USERS").Rows.Count - 1 Then LastRecord = True

        FIRSTBUTTON.Enabled = FirstRecord
        PREVIOUSBUTTON.Enabled = FirstRecord
        NEXTBUTTON.Enabled = LastRecord
        LASTBUTTON.Enabled = LastRecord

        DISPLAYRECORD()
    End Sub

    ''' <summary>
    ''' Any change of position runs RecordCount, including the positions set directly in
    ''' SAVEBUTTON_Click and EDITBUTTON_Click.
    ''' </summary>
    Private Sub BS_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles BS.PositionChanged
        On Error Resume Next
        RecordCount()
    End Sub

    Private Sub TEXT2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles TEXT2.KeyDown, TEXT3.KeyDown, TEXT4.KeyDown,
                CheckBox1.KeyDown, CheckBox2.KeyDown, CheckBox9.KeyDown, CheckBox10.KeyDown, CheckBox11.KeyDown
        ' Enter moves focus to the next control by sending Tab, so the user can walk through the
        ' fields with the Enter key.
        Select Case e.KeyCode
            Case Keys.Return
                SendKeys.SendWait("{TAB}")
        End Select
    End Sub

    ''' <summary>
    ''' Nothing is inserted here. The fields are cleared and a new USR1 is proposed; the row is only
    ''' written when SAVEBUTTON is clicked.
    ''' </summary>
    Private Sub ADDBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADDBUTTON.Click
        On Error Resume Next
        CLEARDATA()
        MAXRECORD()
        TEXT2.Focus()
    End Sub

    Private Sub CLEARDATA()
        On Error Resume Next
        ' Me.Controls holds only the form's top-level controls, so text and combo boxes inside
        ' containers are not cleared by this loop. The check boxes are reached through GroupBox1
        ' instead.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is TextBox Or
            TypeOf ctl Is ComboBox Then ctl.Text = ""

            For Each chk As CheckBox In GroupBox1.Controls
                If TypeOf chk Is CheckBox Then chk.Checked = False
            Next
        Next
    End Sub

    Private Sub MAXRECORD()
        On Error Resume Next
        ' The new key is the largest USR1 plus one. For example, if the largest USR1 is 7, TEXT1
        ' gets 8.
        Dim sql As String = "SELECT MAX(USR1) FROM USERS"
        Dim cmd As New SqlCommand
        Dim CUR_ID As Integer
        With cmd
            .CommandType = CommandType.Text
            .Connection = SqlConnection1
            If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
            SqlConnection1.Open()
            .CommandText = sql
            ' On an empty table MAX returns NULL. Converting it to Integer raises an error that
            ' Resume Next skips, so CUR_ID stays 0 and TEXT1 gets 1.
            CUR_ID = .ExecuteScalar
        End With
        TEXT1.Text = CUR_ID + 1
        SqlConnection1.Close()
    End Sub

    Private Sub DELETEBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DELETEBUTTON.Click
        Call MYDELETERECORD("USERS", "USR1", TEXT1, BS, True)
        ' The table is reloaded so the list and the position reflect whatever MYDELETERECORD
        ' changed.
        frmHouseUsers_Load(sender, e)
    End Sub

    Private Sub BUTTONCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUTTONCANCEL.Click
        On Error Resume Next
        ' CancelEdit only affects BS. The typed values are thrown away because RecordCount then
        ' rewrites every field from the row in ds.
        BS.CancelEdit()
        RecordCount()
    End Sub

    Private Sub FIRSTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FIRSTBUTTON.Click
        On Error Resume Next
        BS.Position = 0
        RecordCount()
    End Sub

    Private Sub PREVIOUSBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PREVIOUSBUTTON.Click
        On Error Resume Next
        BS.Position -= 1
        RecordCount()
    End Sub

    Private Sub NEXTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NEXTBUTTON.Click
        On Error Resume Next
        BS.Position += 1
        RecordCount()
    End Sub

    Private Sub LASTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LASTBUTTON.Click
        On Error Resume Next
        BS.Position = BS.Count - 1
        RecordCount()
    End Sub

    Dim j As Integer
    ''' <summary>
    ''' The order of steps is: check USR2 for a duplicate, then check that TEXT3 and TEXT4 match,
    ''' then insert and reload. A duplicate or a mismatch leaves the database untouched.
    ''' </summary>
    Private Sub SAVEBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SAVEBUTTON.Click
        On Error Resume Next
        ' j is the row count before the insert. For example, with 5 rows the code then asks for
        ' position 6 after the reload.
        j = BS.Count
        SEARCHUSERS()
        If flag Then Exit Sub
        If TEXT3.Text <> TEXT4.Text Then
            MessageBox.Show("من فضلك تأكد من صحة كلمة المرور", "حفظ سجل", MessageBoxButtons.OK, MessageBoxIcon.Information,
            MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
            TEXT4.Focus()
        Else
            SAVERECORD()
            frmHouseUsers_Load(sender, e)
            RecordCount()
        End If
        ' This line also runs when the passwords differ and nothing was saved.
        BS.Position = j + 1
    End Sub

    Private Sub SAVERECORD()
        On Error Resume Next
        Dim SQL As String = "INSERT INTO USERS(USR1, USR2, USR3, USR4, USR5, USR6, USR7, USR8, USR9) " _
            & "VALUES     (@USR1, @USR2, @USR3, @USR4, @USR5, @USR6, @USR7, @USR8, @USR9)"

        Dim Cmd As New SqlCommand
        With Cmd
            .CommandType = CommandType.Text
            .Connection = SqlConnection1
            ' The key is taken from TEXT1 as filled by MAXRECORD, or as edited by the user.
            .Parameters.Add("@USR1", SqlDbType.NVarChar).Value = TEXT1.Text.Trim
            .Parameters.Add("@USR2", SqlDbType.NVarChar).Value = TEXT2.Text.Trim
            .Parameters.Add("@USR3", SqlDbType.NVarChar).Value = TEXT3.Text.Trim
            .Parameters.Add("@USR4", SqlDbType.NVarChar).Value = TEXT4.Text.Trim
            ' Convert.ToInt32 of a Boolean gives 1 for checked and 0 for unchecked.
            .Parameters.Add("@USR5", SqlDbType.Int).Value = Convert.ToInt32(CheckBox1.Checked)
            .Parameters.Add("@USR6", SqlDbType.Int).Value = Convert.ToInt32(CheckBox2.Checked)
            .Parameters.Add("@USR7", SqlDbType.Int).Value = Convert.ToInt32(CheckBox9.Checked)
            .Parameters.Add("@USR8", SqlDbType.Int).Value = Convert.ToInt32(CheckBox10.Checked)
            .Parameters.Add("@USR9", SqlDbType.Int).Value = Convert.ToInt32(CheckBox11.Checked)
            .CommandText = SQL
        End With

        ' The connection is closed first so that Open does not fail on a connection some earlier
        ' step left open.
        If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
        SqlConnection1.Open()
        Cmd.ExecuteNonQuery()
        SqlConnection1.Close()
        ' Because Resume Next lets the method run on after a failed step, a nonzero Err.Number
        ' here means some step in this method raised an error.
        If Err.Number <> 0 Then MessageBox.Show("فشل البرنامج فى حفظ السجل", "حفظ سجل", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)

    End Sub

    Private Sub SEARCHUSERS()
        On Error Resume Next
        flag = False
        ' The lookup uses its own connection and a local ds that hides the form's ds, so the
        ' displayed table and SqlConnection1 are not touched.
        Dim cns As New SqlConnection(constring3)
        Dim sql As String = "SELECT USR2  FROM USERS " & _
            " WHERE (USERS.USR2)=@USR2"
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter(sql, cns)
        da.SelectCommand.Parameters.Add("@USR2", SqlDbType.NVarChar).Value = TEXT2.Text
        ds.Clear()
        da.Fill(ds, "USERS")
        ' No matching row means the name is free; the empty branch falls through with flag still
        ' False.
        If ds.Tables(0).Rows.Count < 1 Then
        Else
            MessageBox.Show("تم تسجيل بيانات المستخدم سابقاً", "تكرار بيانات مستخدم", MessageBoxButtons.OK, MessageBoxIcon.Error,
     MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
            TEXT2.Focus()
            flag = True
            Exit Sub
        End If
        da.Dispose()
        cns.Close()
    End Sub
    Private Sub DISPLAYRECORD()
        On Error Resume Next
        With Me
            ' The row is taken from the table by BS.Position. This relies on BS showing the
            ' table's rows in the same order, with no sort or filter. When the table is empty,
            ' each line fails on row -1, the error is skipped, and the controls keep their old
            ' values.
            .TEXT1.Text = ds.Tables("USERS").Rows(BS.Position).Item("USR1").ToString
            .TEXT2.Text = ds.Tables("USERS").Rows(BS.Position).Item("USR2").ToString
            .TEXT3.Text = ds.Tables("USERS").Rows(BS.Position).Item("USR3").ToString
            .TEXT4.Text = ds.Tables("USERS").Rows(BS.Position).Item("USR4").ToString
            ' The column's text, such as "1" or "0", is converted by VB to True or False.
            .CheckBox1.Checked = ds.Tables("USERS").Rows(BS.Position).Item("USR5").ToString
            .CheckBox2.Checked = ds.Tables("USERS").Rows(BS.Position).Item("USR6").ToString
            .CheckBox9.Checked = ds.Tables("USERS").Rows(BS.Position).Item("USR7").ToString
            .CheckBox10.Checked = ds.Tables("USERS").Rows(BS.Position).Item("USR8").ToString
            .CheckBox11.Checked = ds.Tables("USERS").Rows(BS.Position).Item("USR9").ToString

        End With
    End Sub

    Dim k As Integer

    Private Sub EDITBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EDITBUTTON.Click
        On Error Resume Next
        ' The position is saved because the reload resets BS. The UPDATE never changes USR1, so
        ' the same index still points to the edited user afterwards.
        k = BS.Position

        If flag Then Exit Sub
        If TEXT3.Text <> TEXT4.Text Then
            MessageBox.Show("من فضلك تأكد من صحة كلمة المرور", "حفظ سجل", MessageBoxButtons.OK, MessageBoxIcon.Information,
            MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
            TEXT4.Focus()
        Else
            UPDATERECORD()
            frmHouseUsers_Load(sender, e)
        End If
        BS.Position = k
        RecordCount()
    End Sub

    Private Sub UPDATERECORD()

        On Error Resume Next
        ' USR1 is only used to find the row; the other eight columns are overwritten from the
        ' form.
        Dim SQL As String = " Update USERS SET " & _
            " USR2 = @USR2," & _
            " USR3 = @USR3," & _
            " USR4 = @USR4," & _
            " USR5 = @USR5," & _
            " USR6 = @USR6," & _
            " USR7 = @USR7," & _
            " USR8 = @USR8," & _
            " USR9 = @USR9" & _
            " WHERE USR1 = @USR1"
        Dim Cmd As New SqlCommand
        With Cmd
            .CommandType = CommandType.Text
            .Connection = SqlConnection1
            .Parameters.Add("@USR1", SqlDbType.NVarChar).Value = TEXT1.Text.Trim
            .Parameters.Add("@USR2", SqlDbType.NVarChar).Value = TEXT2.Text.Trim
            .Parameters.Add("@USR3", SqlDbType.NVarChar).Value = TEXT3.Text.Trim
            .Parameters.Add("@USR4", SqlDbType.NVarChar).Value = TEXT4.Text.Trim
            .Parameters.Add("@USR5", SqlDbType.Int).Value = Convert.ToInt32(CheckBox1.Checked)
            .Parameters.Add("@USR6", SqlDbType.Int).Value = Convert.ToInt32(CheckBox2.Checked)
            .Parameters.Add("@USR7", SqlDbType.Int).Value = Convert.ToInt32(CheckBox9.Checked)
            .Parameters.Add("@USR8", SqlDbType.Int).Value = Convert.ToInt32(CheckBox10.Checked)
            .Parameters.Add("@USR9", SqlDbType.Int).Value = Convert.ToInt32(CheckBox11.Checked)

            .CommandText = SQL
        End With
        If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
        SqlConnection1.Open()
        Cmd.ExecuteNonQuery()
        SqlConnection1.Close()
        If Err.Number <> 0 Then MessageBox.Show("فشل البرنامج فى تعديل السجل", "تعديل سجل", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
    End Sub

    ''' <summary>
    ''' Both closing events close the connection. Closing a SqlConnection that is already closed
    ''' does nothing.
    ''' </summary>
    Private Sub frmHouseUsers_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error Resume Next
        SqlConnection1.Close()
    End Sub
End Class
End Namespace

Public Class DataScreenTests
    Private Sub Click(ByVal button As Button, Optional ByVal answer As DialogResult = DialogResult.OK, Optional ByVal messages As List(Of String) = Nothing)
        Using boxes As New MessageBoxAnswer(answer)
            button.PerformClick()
            Pump()
            If messages IsNot Nothing Then messages.AddRange(boxes.Texts)
        End Using
    End Sub

    Private Function OpenUsers() As frmHouseUsers
        Dim users As New frmHouseUsers
        users.Show()
        Pump()
        Return users
    End Function

    Private Sub FillUser(ByVal users As frmHouseUsers, ByVal name As String, ByVal password As String, ByVal confirmation As String)
        users.TEXT2.Text = name
        users.TEXT3.Text = password
        users.TEXT4.Text = confirmation
        users.CheckBox1.Checked = True
        users.CheckBox11.Checked = True
    End Sub

    <Fact>
    Public Sub UsersAreSavedEditedAndDeletedThroughTheScreen()
        Sql("DELETE FROM USERS WHERE USR1 > 1")
        Dim users = OpenUsers()
        Click(users.ADDBUTTON)
        Assert.Equal("2", users.TEXT1.Text)
        FillUser(users, "salma", "s1", "s1")
        Click(users.SAVEBUTTON)
        Assert.Equal("2 من 2", users.RECORDSLABEL.Text)
        Assert.Equal("salma", users.TEXT2.Text)
        Dim row = Sql("SELECT * FROM USERS WHERE USR1 = 2").Rows(0)
        Assert.Equal({"salma", "s1", "1", "0", "0", "0", "1"}, {row("USR2"), row("USR3"), row("USR5"), row("USR6"), row("USR7"), row("USR8"), row("USR9")}.Select(Function(v) v.ToString()))

        users.CheckBox2.Checked = True
        users.TEXT3.Text = "s2"
        users.TEXT4.Text = "s2"
        Click(users.EDITBUTTON)
        row = Sql("SELECT * FROM USERS WHERE USR1 = 2").Rows(0)
        Assert.Equal({"s2", "1"}, {row("USR3").ToString(), row("USR6").ToString()})
        Assert.True(users.CheckBox2.Checked)

        Click(users.DELETEBUTTON, DialogResult.Yes)
        Assert.Equal(0, Sql("SELECT * FROM USERS WHERE USR1 = 2").Rows.Count)
        Assert.Equal("1 من 1", users.RECORDSLABEL.Text)
        users.Hide()
    End Sub

    <Fact>
    Public Sub TheUsersScreenRefusesARepeatedNameAndAWrongConfirmation()
        Sql("DELETE FROM USERS WHERE USR1 > 1")
        Dim users = OpenUsers()
        Dim messages As New List(Of String)
        Click(users.ADDBUTTON)
        FillUser(users, "admin", "x", "x")
        Click(users.SAVEBUTTON, messages:=messages)
        Click(users.ADDBUTTON)
        FillUser(users, "nour", "x", "y")
        Click(users.SAVEBUTTON, messages:=messages)
        Assert.Equal({"تم تسجيل بيانات المستخدم سابقاً", "من فضلك تأكد من صحة كلمة المرور"}, messages)
        Assert.Equal(1, Sql("SELECT * FROM USERS").Rows.Count)
        users.Hide()
    End Sub

    <Fact>
    Public Sub DeleteAnsweredNoKeepsTheUserAndCancelShowsItAgain()
        Sql("DELETE FROM USERS WHERE USR1 > 1")
        Sql("INSERT INTO USERS (USR1, USR2, USR3, USR4, USR5, USR6, USR7, USR8, USR9) VALUES (2, @p0, @p0, @p0, 0, 0, 0, 0, 0)", "omar")
        Dim users = OpenUsers()
        Click(users.LASTBUTTON)
        Assert.Equal("2 من 2", users.RECORDSLABEL.Text)
        Assert.False(users.NEXTBUTTON.Enabled)
        Assert.True(users.FIRSTBUTTON.Enabled)
        Dim messages As New List(Of String)
        Click(users.DELETEBUTTON, DialogResult.No, messages)
        Assert.Equal({"سبنم حذف السجل الحالى", "تم ايقاف عملية الحذف"}, messages)
        Assert.Equal(1, Sql("SELECT * FROM USERS WHERE USR1 = 2").Rows.Count)
        Dim stored = users.TEXT2.Text
        users.TEXT2.Text = "changed"
        Click(users.BUTTONCANCEL)
        Assert.Equal(stored, users.TEXT2.Text)
        users.Hide()
    End Sub

    <Fact>
    Public Sub PropertiesAreSavedEditedAndDeletedThroughTheScreen()
        Sql("DELETE FROM THOUSE1")
        BUTTON1 = True : BUTTON2 = True : BUTTON3 = True
        Dim properties As New frmHouse1
        properties.Show()
        Pump()
        Click(properties.ADDBUTTON)
        Assert.Equal("1", properties.TEXT1.Text)
        properties.TEXT2.Text = "Karim"
        properties.TEXT5.Text = "Nile Street 4"
        Click(properties.SAVEBUTTON)
        Assert.Equal("1 من 1", properties.RECORDSLABEL.Text)
        Assert.Equal("Nile Street 4", Sql("SELECT A5 FROM THOUSE1 WHERE A1 = 1").Rows(0)(0))
        Assert.Equal("Karim", properties.TreeView1.Nodes(0).Text)
        Assert.Equal("Karim", properties.ListView1.Items(0).SubItems(8).Text)

        properties.TEXT5.Text = "Nile Street 6"
        Click(properties.EDITBUTTON)
        Assert.Equal("Nile Street 6", Sql("SELECT A5 FROM THOUSE1 WHERE A1 = 1").Rows(0)(0))
        Assert.Equal("Nile Street 6", properties.TEXT5.Text)

        Click(properties.DELETEBUTTON, DialogResult.Yes)
        Assert.Equal(0, Sql("SELECT * FROM THOUSE1").Rows.Count)
        Assert.Equal("0 من 0", properties.RECORDSLABEL.Text)
        properties.Close()
    End Sub

    <Fact>
    Public Sub TheTreeMovesToTheChosenOwnerWhenCodesHaveAGap()
        Sql("DELETE FROM THOUSE1")
        For Each code In {1, 3, 4}
            Sql("INSERT INTO THOUSE1 (A1, A2) VALUES (@p0, @p1)", code, "owner" & code)
        Next
        Dim properties As New frmHouse1
        properties.Show()
        Pump()
        properties.TreeView1.SelectedNode = properties.TreeView1.Nodes(1)
        Pump()
        Assert.Equal("3", properties.TEXT1.Text)
        Assert.Equal("2 من 3", properties.RECORDSLABEL.Text)
        properties.Close()
    End Sub

    <Fact>
    Public Sub RentalsKeepTheirDatesThroughSaveEditAndDelete()
        Sql("DELETE FROM THOUSE2")
        BUTTON1 = True : BUTTON2 = True : BUTTON3 = True
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Dim rentals As New frmHouse2
        rentals.Show()
        Pump()
        Click(rentals.ADDBUTTON)
        rentals.TEXT2.Text = "Hoda"
        rentals.TEXT6.Value = New DateTime(2026, 3, 1)
        rentals.TEXT7.Value = New DateTime(2027, 2, 28)
        Click(rentals.SAVEBUTTON)
        Assert.Equal(New DateTime(2026, 3, 1), Sql("SELECT B6 FROM THOUSE2 WHERE B1 = 1").Rows(0)(0))
        Assert.Equal(New DateTime(2027, 2, 28), rentals.TEXT7.Value.Date)

        ' The main window's clock sets this culture on every tick.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ar-EG")
        rentals.TEXT7.Value = New DateTime(2027, 8, 31)
        Click(rentals.EDITBUTTON)
        Assert.Equal(New DateTime(2027, 8, 31), Sql("SELECT B7 FROM THOUSE2 WHERE B1 = 1").Rows(0)(0))
        Assert.Equal(New DateTime(2026, 3, 1), rentals.TEXT6.Value.Date)

        Click(rentals.DELETEBUTTON, DialogResult.Yes)
        Assert.Equal(0, Sql("SELECT * FROM THOUSE2").Rows.Count)
        rentals.Close()
    End Sub
End Class

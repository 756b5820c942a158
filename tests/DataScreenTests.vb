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

    ' The shared connection points at a database the server does not hold, as when HOUSEDB is gone.
    Private Sub LoseTheDatabase()
        SqlConnection1.ConnectionString = constring3.Replace("HOUSEDB", "GONEDB")
    End Sub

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
        Sql("INSERT INTO USERS (USR1, USR2, USR3, USR4, USR5, USR6, USR7, USR8, USR9) VALUES (2, @p0, @p0, @p0, 0, 0, 0, 0, 0)", "omar")
        Dim users = OpenUsers()
        Dim messages As New List(Of String)
        Click(users.ADDBUTTON)
        FillUser(users, "admin", "x", "x")
        Click(users.SAVEBUTTON, messages:=messages)
        ' After the refused save, an edit of a stored user goes through.
        Click(users.LASTBUTTON)
        users.CheckBox2.Checked = True
        Click(users.EDITBUTTON)
        Assert.Equal("1", Sql("SELECT USR6 FROM USERS WHERE USR1 = 2").Rows(0)(0).ToString())
        Click(users.ADDBUTTON)
        FillUser(users, "nour", "x", "y")
        Click(users.SAVEBUTTON, messages:=messages)
        Assert.Equal({"تم تسجيل بيانات المستخدم سابقاً", "من فضلك تأكد من صحة كلمة المرور"}, messages)
        Assert.Equal(2, Sql("SELECT * FROM USERS").Rows.Count)
        users.Hide()
    End Sub

    <Fact>
    Public Sub TheUsersScreenReportsASaveOrAnEditThatFails()
        Sql("DELETE FROM USERS WHERE USR1 > 1")
        Dim users = OpenUsers()
        Dim messages As New List(Of String)
        Click(users.ADDBUTTON)
        ' Another user saves under the same next code first.
        Sql("INSERT INTO USERS (USR1, USR2) VALUES (2, @p0)", "other")
        FillUser(users, "laila", "x", "x")
        Click(users.SAVEBUTTON, messages:=messages)
        LoseTheDatabase()
        Click(users.EDITBUTTON, messages:=messages)
        Assert.Equal({"فشل البرنامج فى حفظ السجل", "فشل البرنامج فى تعديل السجل"}, messages)
        Assert.Equal("other", Sql("SELECT USR2 FROM USERS WHERE USR1 = 2").Rows(0)(0))
        users.Hide()
    End Sub

    <Fact>
    Public Sub ClosingTheUsersScreenLeavesTheProgramAndTheOtherScreensWorking()
        Sql("DELETE FROM THOUSE1")
        BUTTON1 = True
        Dim properties As New frmHouse1
        properties.Show()
        Dim users = OpenUsers()
        users.Close()
        Pump()
        Assert.True(users.IsDisposed)
        Click(properties.ADDBUTTON)
        properties.TEXT2.Text = "Fadi"
        Click(properties.SAVEBUTTON)
        Assert.Equal("Fadi", Sql("SELECT A2 FROM THOUSE1 WHERE A1 = 1").Rows(0)(0))
        properties.Close()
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
    Public Sub ThePropertiesScreenRefusesARepeatedOwnerAndReportsFailures()
        Sql("DELETE FROM THOUSE1")
        Sql("INSERT INTO THOUSE1 (A1, A2) VALUES (1, @p0)", "Karim")
        BUTTON1 = True : BUTTON2 = True : BUTTON3 = True
        Dim properties As New frmHouse1
        properties.Show()
        Pump()
        Dim messages As New List(Of String)
        Click(properties.ADDBUTTON)
        properties.TEXT2.Text = "Karim"
        Click(properties.SAVEBUTTON, messages:=messages)
        Click(properties.ADDBUTTON)
        properties.TEXT1.Text = "x2"
        properties.TEXT2.Text = "Mona"
        Click(properties.SAVEBUTTON, messages:=messages)
        properties.TEXT1.Text = "1x"
        Click(properties.EDITBUTTON, messages:=messages)
        LoseTheDatabase()
        Click(properties.DELETEBUTTON, DialogResult.Yes, messages)
        Assert.Equal({"تم تسجيل بيانات المستخدم سابقاً", "فشل البرنامج فى حفظ السجل", "فشل البرنامج فى تعديل السجل", "سبنم حذف السجل الحالى", "فشل البرنامج فى حذف السجل"}, messages)
        Assert.Equal(1, Sql("SELECT * FROM THOUSE1").Rows.Count)
        properties.Close()
    End Sub

    <Fact>
    Public Sub ClearDataWithoutAGroupBoxEmptiesEveryField()
        Dim properties As New frmHouse1
        For Each box In properties.Controls.OfType(Of TextBox)() : box.Text = "x" : Next
        CLEARDATA(properties, Nothing)
        Assert.All(properties.Controls.OfType(Of TextBox)(), Sub(box) Assert.Equal("", box.Text))
        properties.Dispose()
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
        Click(rentals.ADDBUTTON)
        rentals.TEXT2.Text = "Hany"
        rentals.TEXT6.Value = New DateTime(2026, 12, 15)
        rentals.TEXT7.Value = New DateTime(2026, 12, 17)
        Click(rentals.SAVEBUTTON)

        ' Moving between records shows each record's own dates.
        Click(rentals.FIRSTBUTTON)
        Assert.Equal({New DateTime(2026, 3, 1), New DateTime(2027, 2, 28)}, {rentals.TEXT6.Value.Date, rentals.TEXT7.Value.Date})
        Click(rentals.LASTBUTTON)
        Assert.Equal({New DateTime(2026, 12, 15), New DateTime(2026, 12, 17)}, {rentals.TEXT6.Value.Date, rentals.TEXT7.Value.Date})

        ' The main window's clock sets this culture on every tick.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ar-EG")
        rentals.TEXT5.Text = "950"
        Click(rentals.EDITBUTTON)
        Assert.Equal(New Object() {"950", New DateTime(2026, 12, 15), New DateTime(2026, 12, 17)}, Sql("SELECT B5, B6, B7 FROM THOUSE2 WHERE B1 = 2").Rows(0).ItemArray)
        Click(rentals.FIRSTBUTTON)
        rentals.TEXT7.Value = New DateTime(2027, 8, 31)
        Click(rentals.EDITBUTTON)
        Assert.Equal(New DateTime(2027, 8, 31), Sql("SELECT B7 FROM THOUSE2 WHERE B1 = 1").Rows(0)(0))
        Assert.Equal(New DateTime(2026, 3, 1), rentals.TEXT6.Value.Date)

        Click(rentals.DELETEBUTTON, DialogResult.Yes)
        Assert.Equal(1, Sql("SELECT * FROM THOUSE2").Rows.Count)
        rentals.Close()
    End Sub

    <Fact>
    Public Sub TheRentalsScreenKeepsItsListColumnsAndRefusesARepeatedTenant()
        Sql("DELETE FROM THOUSE2")
        Sql("INSERT INTO THOUSE2 (B1, B2, B3) VALUES (1, @p0, @p1)", "Hoda", "0100")
        For Each code In {3, 4}
            Sql("INSERT INTO THOUSE2 (B1, B2) VALUES (@p0, @p1)", code, "tenant" & code)
        Next
        BUTTON1 = True : BUTTON2 = True : BUTTON3 = True
        Dim rentals As New frmHouse2
        rentals.Show()
        Pump()
        ' The empty columns keep their places: the tenant's phone and name stay under their headers.
        Assert.Equal({"0100", "Hoda", "1"}, rentals.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(8).Select(Function(item) item.Text))
        rentals.TreeView1.SelectedNode = rentals.TreeView1.Nodes(1)
        Pump()
        Assert.Equal("3", rentals.TEXT1.Text)
        Dim messages As New List(Of String)
        Click(rentals.ADDBUTTON)
        rentals.TEXT2.Text = "Hoda"
        Click(rentals.SAVEBUTTON, messages:=messages)
        Click(rentals.ADDBUTTON)
        rentals.TEXT1.Text = "x4"
        rentals.TEXT2.Text = "Nabil"
        Click(rentals.SAVEBUTTON, messages:=messages)
        rentals.TEXT1.Text = "3x"
        Click(rentals.EDITBUTTON, messages:=messages)
        Assert.Equal({"تم تسجيل بيانات المستخدم سابقاً", "فشل البرنامج فى حفظ السجل", "فشل البرنامج فى تعديل السجل"}, messages)
        Assert.Equal(3, Sql("SELECT * FROM THOUSE2").Rows.Count)
        rentals.Close()
    End Sub
End Class

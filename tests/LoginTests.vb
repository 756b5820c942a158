''' <summary>
''' Logs in through a new frmHouseLogin and checks which menus the resulting frmHouseMain enables.
''' LogIn counts main windows before the click and returns the first one beyond that count, so a
''' window left from an earlier test is never returned. When no new window opens it gives Nothing,
''' which the wrong-password test expects.
''' </summary>
Public Class LoginTests
    Private Function LogIn(ByVal name As String, ByVal password As String) As frmHouseMain
        Dim before = Application.OpenForms.OfType(Of frmHouseMain)().Count()
        Dim screen As New frmHouseLogin
        screen.Show()
        screen.TEXT1.Text = name
        screen.TEXT2.Text = password
        screen.ENTERBUTTON.PerformClick()
        Pump()
        screen.Dispose()
        Return Application.OpenForms.OfType(Of frmHouseMain)().Skip(before).FirstOrDefault()
    End Function

    <Fact>
    Public Sub TheFirstUserOpensTheMainWindowWithBothMenus()
        Dim main = LogIn("admin", "admin")
        Assert.True(main.MAIN1.Enabled)
        Assert.True(main.MAIN2.Enabled)
        Assert.True(main.CMAIN2.Enabled)
        main.Hide()
    End Sub

    <Fact>
    Public Sub AUserWithoutTheMembersRightGetsThatMenuDisabled()
        ' Removing any row with key 77 first lets the insert run again on every test run instead
        ' of failing or adding a duplicate.
        Sql("DELETE FROM USERS WHERE USR1 = @p0", 77)
        Sql("INSERT INTO USERS (USR1, USR2, USR3, USR4, USR5, USR6, USR7, USR8, USR9) VALUES (@p0, @p1, @p2, @p2, 1, 0, 1, 0, 0)", 77, "clerk", "pw")
        Dim main = LogIn("clerk", "pw")
        Assert.True(main.MAIN1.Enabled)
        Assert.False(main.MAIN2.Enabled)
        Assert.False(main.CMAIN2.Enabled)
        Assert.True(BUTTON1)
        Assert.False(BUTTON3)
        main.Hide()
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefused()
        Using answer As New MessageBoxAnswer(DialogResult.OK)
            Assert.Null(LogIn("admin", "wrong"))
            Assert.Equal({"اسم المستخدم او كلمة المرور غير صحيحة"}, answer.Texts)
        End Using
    End Sub
End Class

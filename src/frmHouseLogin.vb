Imports System.Data.SqlClient

Namespace House
Public Class frmHouseLogin

    Private Sub ENTERBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ENTERBUTTON.Click
        On Error Resume Next
        Dim cns As New SqlConnection(constring3)
        Dim sql As String = "SELECT USR5, USR6, USR7, USR8, USR9 FROM USERS " & _
            " WHERE USR2=@USR2 AND USR3=@USR3"
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter(sql, cns)
        da.SelectCommand.Parameters.Add("@USR2", SqlDbType.NVarChar).Value = TEXT1.Text
        da.SelectCommand.Parameters.Add("@USR3", SqlDbType.NVarChar).Value = TEXT2.Text
        ds.Clear()
        da.Fill(ds, "USERS")
        ' A failed query also lands in the first branch, so only a matching row lets the user in.
        If ds.Tables(0).Rows.Count < 1 Then
            MessageBox.Show("اسم المستخدم او كلمة المرور غير صحيحة", "تسجيل دخول", MessageBoxButtons.OK, MessageBoxIcon.Error,
            MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
            TEXT1.Focus()
        Else
            USERNAME = TEXT1.Text
            PASSWORD = TEXT2.Text
            M1 = CBool(ds.Tables(0).Rows(0).Item("USR5"))
            M2 = CBool(ds.Tables(0).Rows(0).Item("USR6"))
            BUTTON1 = CBool(ds.Tables(0).Rows(0).Item("USR7"))
            BUTTON2 = CBool(ds.Tables(0).Rows(0).Item("USR8"))
            BUTTON3 = CBool(ds.Tables(0).Rows(0).Item("USR9"))
            Dim frmO As New frmHouseMain
            frmO.Show()
            Me.Hide()
        End If
        da.Dispose()
        cns.Close()
    End Sub

    Private Sub EXITBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXITBUTTON.Click
        End
    End Sub
End Class
End Namespace

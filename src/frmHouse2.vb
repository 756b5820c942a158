' Keeps the THOUSE2 table in one form: the load routine fills a shared DataSet ordered by B1 and
' binds it to BS, whose position drives the text boxes, navigation buttons and record label
' through RecordCount and DISPLAYRECORD. Add proposes the next code, Save checks B2 for a
' duplicate before inserting, Edit updates by B1 and Delete goes through MYDELETERECORD. Each of
' those three then reruns the load routine to refetch the table and rebuild the tree and list. The
' tree and list find a row in BS by B2 or B1, and Print filters a report by the shown B2. All
' procedures but the delete handler skip failing statements with On Error Resume Next.
Imports System.Data.SqlClient

Namespace House
Public Class frmHouse2
    ''' <summary>
    ''' WithEvents lets BS_PositionChanged refresh the display each time the position moves.
    ''' </summary>
    Private WithEvents BS As New BindingSource
    ''' <summary>
    ''' Holds the one copy of THOUSE2 that DISPLAYRECORD, RecordCount and the tree read by row
    ''' index, so BS must stay unsorted and unfiltered for BS.Position to match a row index.
    ''' </summary>
    Private ds As New DataSet
    Private rpt As New rptEgyHouse2
    ''' <summary>
    ''' Set by SEARCHUSERS and read by the save handler right after it to stop the insert.
    ''' </summary>
    Private found As Boolean
    ''' <summary>
    ''' Also serves as the refresh routine after delete, save and edit, so it must rebuild
    ''' everything from the database and not only from ds.
    ''' </summary>
    Private Sub frmHouse2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        SqlConnection1.ConnectionString = constring3
        ' Constraints are off during the fill and back on afterwards, so the fill does not check
        ' them row by row.
        ds.EnforceConstraints = False
        SqlConnection1.Open()
        Dim sqlstring As String = "SELECT * FROM THOUSE2 ORDER BY B1"
        SqlDataAdapter1 = New SqlDataAdapter(sqlstring, SqlConnection1)
        ' Clearing first keeps a refill from adding the rows a second time beside the earlier
        ' copy.
        ds.Clear()
        SqlDataAdapter1.Fill(ds, "THOUSE2")
        BS.DataSource = ds
        BS.DataMember = "THOUSE2"
        SqlDataAdapter1.Dispose()
        SqlConnection1.Close()
        ds.EnforceConstraints = True
        ' The order matters: RecordCount needs the bound rows to show the current record, and the
        ' list reads the database itself.
        SHOWBUTTON()
        DISPLAYTREEVIEW()
        RecordCount()
        DISPLAYLISTVIEW()
    End Sub
    Private Sub BS_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BS.PositionChanged
        On Error Resume Next
        RecordCount()
    End Sub
    ''' <summary>
    ''' Example with 5 rows at position 0: the label reads "1 من 5", First and Previous are
    ''' disabled, Next and Last enabled; at position 4 it is the other way. On an empty table
    ''' Position is -1, so the label reads "0 من 0" and all four buttons are disabled.
    ''' </summary>
    Private Sub RecordCount()
        On Error Resume Next
        Dim firstbtnstatus As Boolean = False
        Dim nextbtnstatus As Boolean = False
        Dim noOfrecords As Integer = BS.Count
        Dim currentrecord As Integer = BS.Position + 1
        RECORDSLABEL.Text = currentrecord.ToString & " من " & noOfrecords.ToString
        If BS.Position > 0 Then
            firstbtnstatus = True
        End If
        If BS.Position < ds.Tables("THOUSE2").Rows.Count - 1 Then
            nextbtnstatus = True
        End If
        FIRSTBUTTON.Enabled = firstbtnstatus
        PREVIOUSBUTTON.Enabled = firstbtnstatus
        NEXTBUTTON.Enabled = nextbtnstatus
        LASTBUTTON.Enabled = nextbtnstatus
        ' Needed because the text boxes are not bound: this copy is the only thing that shows the
        ' current row's values.
        DISPLAYRECORD()
    End Sub
    Private Sub SHOWBUTTON()
        On Error Resume Next
        ' Copies the flags BUTTON1, BUTTON2 and BUTTON3 into the Save, Edit and Delete buttons.
        SAVEBUTTON.Enabled = BUTTON1
        EDITBUTTON.Enabled = BUTTON2
        DELETEBUTTON.Enabled = BUTTON3
    End Sub
    Private Sub TEXT1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXT5.KeyDown, TEXT4.KeyDown, TEXT3.KeyDown, TEXT2.KeyDown, TEXT9.KeyDown, TEXT8.KeyDown, TEXT7.KeyDown, TEXT6.KeyDown, TEXT1.KeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Makes Enter move to the next control in tab order, for TEXT1 to TEXT9 only.
                SendKeys.SendWait("{TAB}")
        End Select
    End Sub
    Private Sub ADDBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADDBUTTON.Click
        On Error Resume Next
        CLEARDATA1(Me)
        ' Runs after the clear so that the proposed code is not wiped from TEXT1.
        MAXRECORD()
        TEXT1.Focus()
    End Sub
    Private Sub MAXRECORD()
        On Error Resume Next
        Dim maxcod As Integer
        Dim sSQL As String = "SELECT MAX(B1) FROM THOUSE2"
        Dim cmd As New SqlCommand
        With cmd
            .CommandType = CommandType.Text
            .Connection = SqlConnection1
            ' Closed first because Open on a connection that is already open raises an error.
            If SqlConnection1.State = ConnectionState.Open Then
                SqlConnection1.Close()
            End If
            SqlConnection1.Open()
            .CommandText = sSQL
            ' On an empty table MAX returns NULL, the conversion to Integer fails and is skipped,
            ' so maxcod stays 0 and TEXT1 becomes 1. Otherwise, with a top code of 41, TEXT1
            ' becomes 42.
            maxcod = .ExecuteScalar
        End With
        TEXT1.Text = maxcod + 1
        SqlConnection1.Close()
    End Sub
    Private Sub DELETEBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DELETEBUTTON.Click
        MYDELETERECORD("THOUSE2", "B1", Me.TEXT1, BS, True)
        ' Reloading refetches the table so that the deleted row leaves ds, the tree and the list.
        frmHouse2_Load(sender, e)
    End Sub
    Private Sub FIRSTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FIRSTBUTTON.Click
        On Error Resume Next
        BS.Position = 0
        ' The explicit call covers clicks that do not move the position, where PositionChanged
        ' does not fire; when the position moves, RecordCount runs twice.
        RecordCount()
    End Sub
    Private Sub PREVIOUSBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PREVIOUSBUTTON.Click
        On Error Resume Next
        BS.Position = BS.Position - 1
        RecordCount()
    End Sub
    Private Sub NEXTBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NEXTBUTTON.Click
        On Error Resume Next
        BS.Position = BS.Position + 1
        RecordCount()
    End Sub
    Private Sub LASTBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LASTBUTTON.Click
        On Error Resume Next
        BS.Position = BS.Count - 1
        RecordCount()
    End Sub
    Private Sub BUTTONCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUTTONCANCEL.Click
        On Error Resume Next
        ' RecordCount then copies the stored row back over the boxes, which is what discards the
        ' typed text, since the boxes are not bound.
        BS.CancelEdit()
        RecordCount()
    End Sub
    Private count As Integer
    Private Sub SAVEBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SAVEBUTTON.Click
        On Error Resume Next
        ' Row count before the insert, used to move to the end once the table is reloaded.
        count = BS.Count
        SEARCHUSERS()
        If found Then Exit Sub
        SAVERECORD()
        frmHouse2_Load(sender, e)
        ' With 5 rows before, the reload gives 6 and position 6 is clamped to the last row, index
        ' 5. The new row is there only when its B1 is the highest, as with the code MAXRECORD
        ' proposes.
        BS.Position = count + 1
        RecordCount()
    End Sub
    Private Sub SAVERECORD()
        On Error Resume Next
        Dim SSQL As String = "INSERT INTO THOUSE2(B1, B2, B3, B4, B5, B6,B7, B8, B9, B10, B11) VALUES     (@B1, @B2, @B3, @B4, @B5, @B6, @B7, @B8, @B9, @B10, @B11)"
        Dim cmd As New SqlCommand
        With cmd
            .CommandType = CommandType.Text
            .Connection = SqlConnection1
            ' Each value but the two dates is given as text and converted to the parameter type when
            ' the command runs; the dates go as the pickers' values, whatever the culture.
            .Parameters.Add("@B1", SqlDbType.Int).Value = TEXT1.Text.Trim
            .Parameters.Add("@B2", SqlDbType.NVarChar).Value = TEXT2.Text.Trim
            .Parameters.Add("@B3", SqlDbType.NVarChar).Value = TEXT3.Text.Trim
            .Parameters.Add("@B4", SqlDbType.NVarChar).Value = TEXT4.Text.Trim
            .Parameters.Add("@B5", SqlDbType.NVarChar).Value = TEXT5.Text.Trim
            .Parameters.Add("@B6", SqlDbType.DateTime).Value = TEXT6.Value.Date
            .Parameters.Add("@B7", SqlDbType.DateTime).Value = TEXT7.Value.Date
            .Parameters.Add("@B8", SqlDbType.NVarChar).Value = TEXT8.Text.Trim
            .Parameters.Add("@B9", SqlDbType.NVarChar).Value = TEXT9.Text.Trim
            .Parameters.Add("@B10", SqlDbType.NVarChar).Value = TEXT10.Text.Trim
            .Parameters.Add("@B11", SqlDbType.NVarChar).Value = TEXT11.Text.Trim
            .CommandText = SSQL
        End With
        If SqlConnection1.State = ConnectionState.Open Then
            SqlConnection1.Close()
        End If

        SqlConnection1.Open()
        ' The connection is closed even if the insert fails, because On Error Resume Next carries
        ' on to the next line.
        cmd.ExecuteNonQuery()
        SqlConnection1.Close()
        ' Err.Number is nonzero if any statement in this procedure failed, including the
        ' conversion of TEXT1 to Int when the command runs.
        If Err.Number <> 0 Then MessageBox.Show("فشل البرنامج فى حفظ السجل", "حفظ سجل", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
    End Sub
    Private Sub SEARCHUSERS()
        On Error Resume Next
        Dim sqlstring As String = "SELECT B2  FROM THOUSE2 WHERE (THOUSE2.B2)=@B2"
        ' A separate connection is used, so this check leaves SqlConnection1 alone; Fill opens and
        ' closes it by itself.
        Dim Sqlconnection As New SqlConnection(constring3)
        Dim dataadapter As SqlDataAdapter
        Dim Dataset As New DataSet
        found = False
        dataadapter = New SqlDataAdapter(sqlstring, Sqlconnection)
        dataadapter.SelectCommand.Parameters.Add("@B2", SqlDbType.NVarChar).Value = TEXT2.Text
        Dataset.Clear()
        dataadapter.Fill(Dataset, "THOUSE2")
        ' The check matches tenant names exactly, as entered; found stops the save.
        If Dataset.Tables(0).Rows.Count >= 1 Then
            MessageBox.Show("تم تسجيل بيانات المستخدم سابقاً", "تكرار بيانات مستخدم", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
            TEXT2.Focus()
            found = True
            ' Returning here skips Dispose and Close. Fill has already closed the connection it
            ' opened.
            Return
        End If
        dataadapter.Dispose()
        Sqlconnection.Close()
    End Sub
    Private Sub DISPLAYRECORD()
        On Error Resume Next
        With Me
            ' Reads ds directly by BS.Position. At position -1 each line raises an error that is
            ' skipped, so the boxes keep their previous text.
            .TEXT1.Text = ds.Tables("THOUSE2").Rows(BS.Position)("B1").ToString
            .TEXT2.Text = ds.Tables("THOUSE2").Rows(BS.Position)("B2").ToString
            .TEXT3.Text = ds.Tables("THOUSE2").Rows(BS.Position)("B3").ToString
            .TEXT4.Text = ds.Tables("THOUSE2").Rows(BS.Position)("B4").ToString
            .TEXT5.Text = ds.Tables("THOUSE2").Rows(BS.Position)("B5").ToString
            ' The date pickers take the raw value. A NULL date fails that assignment, and the
            ' picker keeps its old date.
            .TEXT6.Value = ds.Tables("THOUSE2").Rows(BS.Position)("B6")
            .TEXT7.Value = ds.Tables("THOUSE2").Rows(BS.Position)("B7")
            .TEXT8.Text = ds.Tables("THOUSE2").Rows(BS.Position)("B8").ToString
            .TEXT9.Text = ds.Tables("THOUSE2").Rows(BS.Position)("B9").ToString
            .TEXT10.Text = ds.Tables("THOUSE2").Rows(BS.Position)("B10").ToString
            .TEXT11.Text = ds.Tables("THOUSE2").Rows(BS.Position)("B11").ToString
        End With
    End Sub
    Private position As Integer
    Private Sub EDITBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EDITBUTTON.Click
        On Error Resume Next
        ' The code in TEXT1 does not change on update and the reload is ordered by B1, so the same
        ' index points to the edited row again.
        position = BS.Position
        UPDATERECORD()
        frmHouse2_Load(sender, e)
        BS.Position = position
        RecordCount()
    End Sub
    Private Sub UPDATERECORD()
        On Error Resume Next
        ' B1 is used only as the key and is never changed. If TEXT1 holds a code that no row has,
        ' nothing is updated and no error is raised.
        Dim sSQL As String = " Update THOUSE2 SET  B2 = @B2, B3= @B3, B4 = @B4, B5 = @B5, B6 = @B6, B7 = @B7, B8 = @B8, B9 = @B9, B10 = @B10, B11 = @B11 WHERE B1 = @B1"
        Dim cmd As New SqlCommand
        With cmd
            .CommandType = CommandType.Text
            .Connection = SqlConnection1
            .Parameters.Add("@B1", SqlDbType.Int).Value = TEXT1.Text.Trim
            .Parameters.Add("@B2", SqlDbType.NVarChar).Value = TEXT2.Text.Trim
            .Parameters.Add("@B3", SqlDbType.NVarChar).Value = TEXT3.Text.Trim
            .Parameters.Add("@B4", SqlDbType.NVarChar).Value = TEXT4.Text.Trim
            .Parameters.Add("@B5", SqlDbType.NVarChar).Value = TEXT5.Text.Trim
            .Parameters.Add("@B6", SqlDbType.DateTime).Value = TEXT6.Value.Date
            .Parameters.Add("@B7", SqlDbType.DateTime).Value = TEXT7.Value.Date
            .Parameters.Add("@B8", SqlDbType.NVarChar).Value = TEXT8.Text.Trim
            .Parameters.Add("@B9", SqlDbType.NVarChar).Value = TEXT9.Text.Trim
            .Parameters.Add("@B10", SqlDbType.NVarChar).Value = TEXT10.Text.Trim
            .Parameters.Add("@B11", SqlDbType.NVarChar).Value = TEXT11.Text.Trim
            .CommandText = sSQL
        End With
        If SqlConnection1.State = ConnectionState.Open Then
            SqlConnection1.Close()
        End If
        SqlConnection1.Open()
        cmd.ExecuteNonQuery()
        SqlConnection1.Close()
        If Err.Number <> 0 Then MessageBox.Show("فشل البرنامج فى تعديل السجل", "تعديل سجل", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
    End Sub
    Private Sub DISPLAYTREEVIEW()
        On Error Resume Next
        TreeView1.Nodes.Clear()
        ' Marks all rows unchanged, so later edits in ds start from the loaded state.
        ds.AcceptChanges()
        For i As Integer = 0 To ds.Tables("THOUSE2").Rows.Count - 1
            ' One root node per row holds the row's second column, and its children hold columns
            ' three to eleven. Nodes(i) finds that root because the roots are added in row order.
            TreeView1.Nodes.Add(ds.Tables("THOUSE2").Rows(i).Item(1).ToString)
            TreeView1.Nodes(i).Nodes.Add(ds.Tables("THOUSE2").Rows(i).Item(2).ToString)
            TreeView1.Nodes(i).Nodes.Add(ds.Tables("THOUSE2").Rows(i).Item(3).ToString)
            TreeView1.Nodes(i).Nodes.Add(ds.Tables("THOUSE2").Rows(i).Item(4).ToString)
            TreeView1.Nodes(i).Nodes.Add(ds.Tables("THOUSE2").Rows(i).Item(5).ToString)
            TreeView1.Nodes(i).Nodes.Add(ds.Tables("THOUSE2").Rows(i).Item(6).ToString)
            TreeView1.Nodes(i).Nodes.Add(ds.Tables("THOUSE2").Rows(i).Item(7).ToString)
            TreeView1.Nodes(i).Nodes.Add(ds.Tables("THOUSE2").Rows(i).Item(8).ToString)
            TreeView1.Nodes(i).Nodes.Add(ds.Tables("THOUSE2").Rows(i).Item(9).ToString)
            TreeView1.Nodes(i).Nodes.Add(ds.Tables("THOUSE2").Rows(i).Item(10).ToString)
        Next
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        On Error Resume Next
        Dim sqlstring As String = "SELECT  B1,B2,B3,B4,B5,B6,B7,B8,B9,B10,B11 " & _
        "  FROM THOUSE2 WHERE B2 = @B2"
        Dim sqlconnection As New SqlConnection(constring3)
        Dim dataset As New DataSet
        Dim dataadapter As New SqlDataAdapter(sqlstring, sqlconnection)
        ' The selected node's text is matched against B2, so a child node selects a row only when
        ' its text equals some B2. If several rows match, the first one the server returns is
        ' used.
        dataadapter.SelectCommand.Parameters.Add("@B2", SqlDbType.NVarChar).Value = TreeView1.SelectedNode.Text
        dataset.Clear()
        dataadapter.Fill(dataset)
        If dataset.Tables(0).Rows.Count > 0 Then
            ' BS.Find turns the code from the query into a position in the bound list, and setting
            ' that position fires PositionChanged, which shows the row.
            BS.Position = BS.Find("B1", dataset.Tables(0).Rows(0).Item(0))
        End If
        dataadapter.Dispose()
        sqlconnection.Close()
    End Sub
    Private Sub DISPLAYLISTVIEW()
        On Error Resume Next
        Dim sqlconnection As New SqlConnection
        Dim sqlcommand1 As New SqlCommand
        Dim sqlDBreader1 As SqlDataReader
        ' Columns come in reverse order, B11 first, so B1 ends up as the last column, subitem 10,
        ' which the list click handler reads.
        Dim sqlstring1 As String = "SELECT  B11 AS [البيان],B10 AS [وصف الوحدة],B9 AS [العنوان],B8 AS [سعر الايجار],B7 AS [تاريخ نهاية الايجار],B6 AS [تاريخ بداية الايجار],B5 AS [تليفون المؤجر],B4 AS [المؤجر],B3 AS [تليفون المستأجر],B2 AS [المستأجر], B1 AS [كود] " & _
        " FROM THOUSE2 "

        sqlconnection.ConnectionString = constring3
        sqlconnection.Open()
        sqlcommand1.Connection = sqlconnection
        sqlcommand1.CommandType = CommandType.Text
        sqlcommand1.CommandText = sqlstring1
        sqlDBreader1 = sqlcommand1.ExecuteReader
        ' Clear removes the columns as well as the items, so each reload rebuilds the headers.
        ListView1.Clear()
        For i As Integer = 0 To sqlDBreader1.FieldCount - 1
            ListView1.Columns.Add(sqlDBreader1.GetName(i), 300, HorizontalAlignment.Center)
        Next
        While sqlDBreader1.Read
            Dim itm As New ListViewItem
            ' A NULL in the first field makes CStr fail, and the failure is skipped, so the item
            ' text stays empty. The other fields are checked for NULL explicitly.
            itm.Text = CStr(sqlDBreader1(0))
            For i As Integer = 1 To sqlDBreader1.FieldCount - 1
                If Not IsDBNull(sqlDBreader1(i)) Then
                    itm.SubItems.Add(CStr(sqlDBreader1(i)))
                Else
                    itm.SubItems.Add("")
                End If
            Next
            ListView1.Items.Add(itm)
        End While
        sqlconnection.Close()
    End Sub
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        On Error Resume Next
        ' The list has no ORDER BY, so the row is found by its code, the last column.
        BS.Position = BS.Find("B1", CInt(ListView1.SelectedItems(0).SubItems(10).Text))
    End Sub
    Private Sub PRINTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRINTBUTTON.Click
        ' Created before On Error Resume Next, so a failure here is not skipped.
        Dim frm As New frmPRINT

        On Error Resume Next
        GETSERVERNAMEANDDATABASENAME(rpt, "HOUSEDB", "", "")

        ' Single quotes are doubled so that a name holding an apostrophe stays inside the
        ' formula's string literal. The shared rpt gets a new formula on each print.
        rpt.RecordSelectionFormula = "{THOUSE2.B2} like '" & Replace(TEXT2.Text, "'", "''") & "'"

        frm.CrystalReportViewer1.ReportSource = rpt
        ' The viewer is refreshed after the source and formula are set, so it shows only the rows
        ' for the current name.
        frm.CrystalReportViewer1.Zoom(95)
        frm.CrystalReportViewer1.RefreshReport()
        frm.Show()
    End Sub
End Class
End Namespace

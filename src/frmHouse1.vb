' Keeps the THOUSE1 table on one form. The load handler fills a DataSet in A1 order and binds it
' to BS. Each change of BS.Position runs RecordCount, which updates the counter label and
' navigation buttons and copies the current row into TEXT1 to TEXT10 by hand, because those boxes
' are not data-bound. Save, edit and delete write straight to the database through SqlConnection1
' and then rerun the load handler, so the DataSet, tree view and list view are rebuilt before the
' position is set again. The tree and list views move BS by finding a row by its A1 code, and
' printing filters a report on the owner name in TEXT2.
Imports System.Data.SqlClient
Namespace House
Public Class frmHouse1
	''' <summary>
	''' DISPLAYRECORD reads ds rows by BS.Position, so BS and the table stay in the same order only
	''' while BS has no sort or filter of its own.
	''' </summary>
	Private WithEvents BS As New BindingSource
	Private ds As New DataSet
	Private rpt As New rptEgyHouse1
	Private USERFOUND As Boolean

	Private Sub frmHouse1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		SqlConnection1.ConnectionString = constring3
		' Constraints are off while the adapter fills the table and back on once the rows are in.
		ds.EnforceConstraints = False
		SqlConnection1.Open()
		Dim select_customers As String = "SELECT * FROM THOUSE1 ORDER BY A1"
		SqlDataAdapter1 = New SqlClient.SqlDataAdapter(select_customers, SqlConnection1)
		' Clearing first matters because the save, edit and delete handlers all rerun this method;
		' without it each reload would append a second copy of every row.
		ds.Clear()
		SqlDataAdapter1.Fill(ds, "THOUSE1")
		BS.DataSource = ds
		BS.DataMember = "THOUSE1"
		SqlDataAdapter1.Dispose()
		SqlConnection1.Close()
		ds.EnforceConstraints = True
		' RecordCount must run after the fill, since it checks the table's row count and copies
		' the current row into the boxes.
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
	''' Works out the label and button states from the position, then shows the row. With 10 rows at
	''' position 0 the label reads "1 من 10", First and Previous are disabled, and Next and Last are
	''' enabled. On an empty table the position is -1, so the label reads "0 من 0" and all four
	''' buttons are disabled.
	''' </summary>
	Private Sub RecordCount()
		On Error Resume Next
		Dim ff As Boolean = False
		Dim ll As Boolean = False
		Dim z As Integer
		Dim y As Integer
		y = BS.Count()
		z = BS.Position() + 1
		RECORDSLABEL.Text = z.ToString & " من " & y.ToString
		If BS.Position > 0 Then
			ff = True
		End If
		If BS.Position < ds.Tables("THOUSE1").Rows.Count - 1 Then
			ll = True
		End If
		Me.FIRSTBUTTON.Enabled = ff
		Me.PREVIOUSBUTTON.Enabled = ff
		Me.NEXTBUTTON.Enabled = ll
		Me.LASTBUTTON.Enabled = ll
		DISPLAYRECORD()
	End Sub

	''' <summary>
	''' The three edit buttons take their enabled state from BUTTON1, BUTTON2 and BUTTON3.
	''' </summary>
	Private Sub SHOWBUTTON()
		On Error Resume Next
		SAVEBUTTON.Enabled = BUTTON1
		EDITBUTTON.Enabled = BUTTON2
		DELETEBUTTON.Enabled = BUTTON3

	End Sub
	''' <summary>
	''' Pressing Enter in one of these boxes sends a Tab, which moves focus to the next control in
	''' tab order.
	''' </summary>
	Private Sub TEXT1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TEXT1.KeyDown, TEXT2.KeyDown, TEXT3.KeyDown, TEXT4.KeyDown, TEXT5.KeyDown, TEXT6.KeyDown, TEXT7.KeyDown, TEXT8.KeyDown, TEXT9.KeyDown
		On Error Resume Next
		Select Case e.KeyCode
			Case Keys.Enter
				SendKeys.SendWait("{TAB}")
		End Select
	End Sub

	Private Sub ADDBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADDBUTTON.Click
		On Error Resume Next
		CLEARDATA1(Me)
		MAXRECORD()
		TEXT1.Focus()
	End Sub

	''' <summary>
	''' Proposes the next code as the highest A1 plus one. If the highest A1 is 7, TEXT1 gets 8.
	''' </summary>
	Private Sub MAXRECORD()
		On Error Resume Next
		Dim SQLSTRING7 As String = "SELECT MAX(A1) FROM THOUSE1"
		Dim CMD7 As New SqlCommand
		Dim RESULT7 As Integer
		With CMD7
			.CommandType = CommandType.Text
			.Connection = SqlConnection1
			If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
			SqlConnection1.Open()
			.CommandText = SQLSTRING7
			' On an empty table MAX returns NULL, so the conversion throws and the error is
			' skipped. RESULT7 stays 0, and TEXT1 becomes 1.
			RESULT7 = .ExecuteScalar()
		End With
		TEXT1.Text = RESULT7 + 1
		SqlConnection1.Close()
	End Sub

	Private Sub DELETEBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DELETEBUTTON.Click
		MYDELETERECORD("THOUSE1", "A1", TEXT1, BS, True)
		' The reload rebuilds the views and the counter from the table as it now stands.
		frmHouse1_Load(sender, e)
	End Sub

	Private Sub FIRSTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FIRSTBUTTON.Click
		On Error Resume Next
		BS.Position() = 0
		RecordCount()
	End Sub

	Private Sub PREVIOUSBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PREVIOUSBUTTON.Click
		On Error Resume Next
		BS.Position() = BS.Position() - 1
		RecordCount()
	End Sub

	Private Sub NEXTBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NEXTBUTTON.Click
		On Error Resume Next
		BS.Position() = BS.Position() + 1
		RecordCount()
	End Sub

	Private Sub LASTBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LASTBUTTON.Click
		On Error Resume Next
		BS.Position() = BS.Count() - 1
		RecordCount()
	End Sub
	Private Sub BUTTONCANCEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BUTTONCANCEL.Click
		On Error Resume Next
		' The text boxes are not bound, so RecordCount is what discards typed text: DISPLAYRECORD
		' overwrites the boxes with the stored row.
		BS.CancelEdit()
		RecordCount()
	End Sub

	Private Sub SAVEBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SAVEBUTTON.Click
		Static n As Integer
		On Error Resume Next
		n = BS.Count
		SEARCHUSERS()
		' A duplicate owner name ends the save here, before any insert or reload.
		If USERFOUND Then Exit Sub
		SAVERECORD()
		frmHouse1_Load(sender, e)
		' n is the row count before the insert. A row numbered by MAXRECORD sorts last in the
		' A1-ordered reload.
		BS.Position() = n + 1
		RecordCount()
	End Sub

	Private Sub SAVERECORD()
		On Error Resume Next
		' A1 must be whole-number text. Otherwise ExecuteNonQuery throws, the error is reported and
		' no row is written.
		Dim SQLSTRING As String = "INSERT INTO THOUSE1(A1, A2, A3, A4, A5, A6, A7, A8, A9, A10) VALUES     (@A1, @A2, @A3, @A4, @A5, @A6, @A7, @A8, @A9, @A10)"
		Dim CMD2 As New SqlCommand
		With CMD2
			.CommandType = CommandType.Text
			.Connection = SqlConnection1
			.Parameters.Add("@A1", SqlDbType.Int).Value = TEXT1.Text.Trim
			.Parameters.Add("@A2", SqlDbType.NVarChar).Value = TEXT2.Text.Trim
			.Parameters.Add("@A3", SqlDbType.NVarChar).Value = TEXT3.Text.Trim
			.Parameters.Add("@A4", SqlDbType.NVarChar).Value = TEXT4.Text.Trim
			.Parameters.Add("@A5", SqlDbType.NVarChar).Value = TEXT5.Text.Trim
			.Parameters.Add("@A6", SqlDbType.NVarChar).Value = TEXT6.Text.Trim
			.Parameters.Add("@A7", SqlDbType.NVarChar).Value = TEXT7.Text.Trim
			.Parameters.Add("@A8", SqlDbType.NVarChar).Value = TEXT8.Text.Trim
			.Parameters.Add("@A9", SqlDbType.NVarChar).Value = TEXT9.Text.Trim
			.Parameters.Add("@A10", SqlDbType.NVarChar).Value = TEXT10.Text.Trim
			.CommandText = SQLSTRING
		End With
		If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
		SqlConnection1.Open()
		CMD2.ExecuteNonQuery()
		SqlConnection1.Close()
		' Because errors are resumed, Err.Number still holds any failure from building the
		' command, opening the connection or executing it.
		If Err.Number <> 0 Then MessageBox.Show("فشل البرنامج فى حفظ السجل", "حفظ سجل", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)

	End Sub

	''' <summary>
	''' Reports an owner name (A2) already stored in the table with an error message, moves focus
	''' to TEXT2 and sets USERFOUND, which stops the save.
	''' </summary>
	Private Sub SEARCHUSERS()
		On Error Resume Next
		USERFOUND = False
		Dim SQLSTRING16 As String = "SELECT A2  FROM THOUSE1 WHERE (THOUSE1.A2)=@A2"
		Dim cons4 As SqlConnection = New SqlConnection(constring3)
		Dim DS4 As New DataSet
		Dim da4 As New SqlDataAdapter(SQLSTRING16, cons4)
		da4.SelectCommand.Parameters.Add("@A2", SqlDbType.NVarChar).Value = TEXT2.Text
		DS4.Clear()
		' Fill opens cons4 itself because it is closed, and closes it again afterward.
		da4.Fill(DS4, "THOUSE1")
		If DS4.Tables(0).Rows.Count >= 1 Then
			MessageBox.Show("تم تسجيل بيانات المستخدم سابقاً", "تكرار بيانات مستخدم", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
			TEXT2.Focus()
			USERFOUND = True
			Exit Sub
		End If
		da4.Dispose()
		cons4.Close()
	End Sub

	''' <summary>
	''' Rows are indexed by BS.Position. At position -1, on an empty table, every line throws and is
	''' skipped, so the boxes keep their old text.
	''' </summary>
	Private Sub DISPLAYRECORD()
		On Error Resume Next
		With Me
			.TEXT1.Text = ds.Tables("THOUSE1").Rows(BS.Position)("A1").ToString
			.TEXT2.Text = ds.Tables("THOUSE1").Rows(BS.Position)("A2").ToString
			.TEXT3.Text = ds.Tables("THOUSE1").Rows(BS.Position)("A3").ToString
			.TEXT4.Text = ds.Tables("THOUSE1").Rows(BS.Position)("A4").ToString
			.TEXT5.Text = ds.Tables("THOUSE1").Rows(BS.Position)("A5").ToString
			.TEXT6.Text = ds.Tables("THOUSE1").Rows(BS.Position)("A6").ToString
			.TEXT7.Text = ds.Tables("THOUSE1").Rows(BS.Position)("A7").ToString
			.TEXT8.Text = ds.Tables("THOUSE1").Rows(BS.Position)("A8").ToString
			.TEXT9.Text = ds.Tables("THOUSE1").Rows(BS.Position)("A9").ToString
			.TEXT10.Text = ds.Tables("THOUSE1").Rows(BS.Position)("A10").ToString
		End With
	End Sub

	Private Sub EDITBUTTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EDITBUTTON.Click
		Static m As Integer
		On Error Resume Next
		m = BS.Position()
		UPDATERECORD()
		frmHouse1_Load(sender, e)
		' The position saved before the update is restored after the reload, so the edited row
		' stays on screen.
		BS.Position() = m
		RecordCount()
	End Sub

	Private Sub UPDATERECORD()
		On Error Resume Next
		' A1 is only used to pick the row. Changing TEXT1 before editing updates the row with that
		' code, or no row at all.
		Dim SQLSTRING8 As String = " Update THOUSE1 SET  A2 = @A2, A3= @A3, A4 = @A4, A5 = @A5, A6 = @A6, A7 = @A7, A8 = @A8, A9 = @A9, A10 = @A10 WHERE A1 = @A1"
		Dim CMD8 As New SqlCommand
		CMD8.CommandType = CommandType.Text
		CMD8.Connection = SqlConnection1
		With CMD8
			.Parameters.Add("@A1", SqlDbType.Int).Value = TEXT1.Text.Trim
			.Parameters.Add("@A2", SqlDbType.NVarChar).Value = TEXT2.Text.Trim
			.Parameters.Add("@A3", SqlDbType.NVarChar).Value = TEXT3.Text.Trim
			.Parameters.Add("@A4", SqlDbType.NVarChar).Value = TEXT4.Text.Trim
			.Parameters.Add("@A5", SqlDbType.NVarChar).Value = TEXT5.Text.Trim
			.Parameters.Add("@A6", SqlDbType.NVarChar).Value = TEXT6.Text.Trim
			.Parameters.Add("@A7", SqlDbType.NVarChar).Value = TEXT7.Text.Trim
			.Parameters.Add("@A8", SqlDbType.NVarChar).Value = TEXT8.Text.Trim
			.Parameters.Add("@A9", SqlDbType.NVarChar).Value = TEXT9.Text.Trim
			.Parameters.Add("@A10", SqlDbType.NVarChar).Value = TEXT10.Text.Trim
		End With
		CMD8.CommandText = SQLSTRING8
		If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
		SqlConnection1.Open()
		CMD8.ExecuteNonQuery()
		SqlConnection1.Close()
		If Err.Number <> 0 Then MessageBox.Show("فشل البرنامج فى تعديل السجل", "تعديل سجل", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
	End Sub

	Private Sub DISPLAYTREEVIEW()
		On Error Resume Next
		TreeView1.Nodes.Clear()
		ds.AcceptChanges()
		Dim a As Integer
		' Each row becomes a root node titled with its second column, A2. The next eight columns
		' become its children. Rows.Count drives the loop, so Nodes(a) is row a because the tree
		' was cleared first.
		For a = 0 To ds.Tables("THOUSE1").Rows.Count - 1
			TreeView1.Nodes.Add(ds.Tables("THOUSE1").Rows(a)(1).ToString)
			TreeView1.Nodes(a).Nodes.Add(ds.Tables("THOUSE1").Rows(a)(2).ToString)
			TreeView1.Nodes(a).Nodes.Add(ds.Tables("THOUSE1").Rows(a)(3).ToString)
			TreeView1.Nodes(a).Nodes.Add(ds.Tables("THOUSE1").Rows(a)(4).ToString)
			TreeView1.Nodes(a).Nodes.Add(ds.Tables("THOUSE1").Rows(a)(5).ToString)
			TreeView1.Nodes(a).Nodes.Add(ds.Tables("THOUSE1").Rows(a)(6).ToString)
			TreeView1.Nodes(a).Nodes.Add(ds.Tables("THOUSE1").Rows(a)(7).ToString)
			TreeView1.Nodes(a).Nodes.Add(ds.Tables("THOUSE1").Rows(a)(8).ToString)
			TreeView1.Nodes(a).Nodes.Add(ds.Tables("THOUSE1").Rows(a)(9).ToString)
		Next
	End Sub

	Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
		On Error Resume Next
		Dim SQLSTRING13 As String = "SELECT  A1,A2,A3,A4,A5,A6,A7,A8,A9,A10   FROM THOUSE1 WHERE A2 = @A2"
		Dim cons1 As SqlConnection = New SqlConnection(constring3)
		Dim DS1 As New DataSet
		Dim da1 As New SqlDataAdapter(SQLSTRING13, cons1)
		' Only a node whose text equals some stored A2 finds a row. Any other text returns no rows
		' and leaves the position unchanged. If several rows share the name, the first one
		' returned is used.
		da1.SelectCommand.Parameters.Add("@A2", SqlDbType.NVarChar).Value = TreeView1.SelectedNode.Text
		DS1.Clear()
		da1.Fill(DS1)
		If DS1.Tables(0).Rows.Count > 0 Then
			BS.Position() = BS.Find("A1", DS1.Tables(0).Rows(0).Item(0))
		End If
		da1.Dispose()
		cons1.Close()
	End Sub

	Private Sub DISPLAYLISTVIEW()
		On Error Resume Next
		Dim CNN17 As New SqlConnection
		Dim CMD17 As New SqlCommand
		Dim DRE17 As SqlDataReader
		Dim i17 As Integer
		' Columns are selected in reverse, so A10 is the item text and A1, the code, ends up as
		' sub-item 9, which ListView1_Click reads.
		Dim SQLSTRING17 As String = "SELECT  A10 AS [البيان],A9 AS [سعر المتر المربع],A8 AS [طول الواجهة],A7 AS [المساحة],A6 AS [التليفون],A5 AS [العنوان],A4 AS [عمر العقار],A3 AS [وصف العقار],A2 AS [المالك], A1 AS [كود]  FROM THOUSE1 "
		CNN17.ConnectionString = constring3
		CNN17.Open()
		CMD17.Connection = CNN17
		CMD17.CommandType = CommandType.Text
		CMD17.CommandText = SQLSTRING17
		DRE17 = CMD17.ExecuteReader
		ListView1.Clear()
		For i17 = 0 To (DRE17.FieldCount - 1)
			ListView1.Columns.Add(DRE17.GetName(i17), 300, HorizontalAlignment.Center)
		Next
		While DRE17.Read()
			Dim lvt As New ListViewItem
			' The first field becomes the item text. Each later field becomes a sub-item, with
			' NULL written as an empty string so the columns stay aligned.
			lvt.Text = DRE17(0)
			For i17 = 1 To (DRE17.FieldCount - 1)
				If IsDBNull(DRE17(i17)) = False Then
					lvt.SubItems.Add(CStr(DRE17(i17)))
				Else
					lvt.SubItems.Add("")
				End If
			Next
			ListView1.Items.Add(lvt)
		End While
		CNN17.Close()
	End Sub

	Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
		On Error Resume Next
		' The list has no ORDER BY, so the row is found by its code, the last column.
		BS.Position = BS.Find("A1", CInt(ListView1.SelectedItems(0).SubItems(9).Text))
	End Sub

	Private Sub PRINTBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PRINTBUTTON.Click
		Dim f As New frmPRINT
		On Error Resume Next
		GETSERVERNAMEANDDATABASENAME(rpt, "HOUSEDB", "", "")
		' Single quotes in the owner name are doubled so the name stays inside the formula's
		' quoted string.
		rpt.RecordSelectionFormula = "{THOUSE1.A2} like '" & TEXT2.Text.Replace("'", "''") & "'"
		f.CrystalReportViewer1.ReportSource = rpt
		f.CrystalReportViewer1.Zoom(95)
		f.CrystalReportViewer1.RefreshReport()
		f.Show()
	End Sub
End Class
End Namespace

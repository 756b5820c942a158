Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports CrystalDecisions.Shared
Namespace House
Module DALREVOModule
    ''' <summary>
    ''' This targets the SQLEXPRESS named instance on this machine and uses Windows authentication.
    ''' </summary>
    Public constring3 As String = "Data Source=" & My.Computer.Name & "\SQLEXPRESS;Initial Catalog=HOUSEDB;Integrated Security=SSPI;persist security info=False;"
    Public SqlConnection1 As New SqlClient.SqlConnection
    Public SqlDataAdapter1 As SqlClient.SqlDataAdapter
    Public SqlDataAdapter2 As SqlClient.SqlDataAdapter
    Public ds As New DataSet
    Public USERNAME, PASSWORD As String
    Public BUTTON1, BUTTON2, BUTTON3, BUTTON4 As Boolean
    Public M1, M2, M3, M4, M5, M6, M7, M8 As Boolean
    ''' <summary>
    ''' CreateSubKey opens the key when it already exists, so mykey and key point at the same
    ''' registry path.
    ''' </summary>
    Public mykey As RegistryKey = _
          Registry.CurrentUser.CreateSubKey _
          ("software \ STOCKS \ STOCKS")
    Public key As RegistryKey = _
          Registry.CurrentUser.CreateSubKey("software \ STOCKS \ STOCKS")
    Public Startup As String = _
          "Software\Microsoft\Windows\CurrentVersion\Run"
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" _
    (ByVal hwnd As Integer, _
    ByVal lpOperation As String, ByVal lpFile As String, _
    ByVal lpParameters As String, ByVal lpDirectory As String, _
    ByVal nShowCmd As Integer) As Integer
    Public Const SW_SHOWNORMAL As Short = 1
    Public Const SW_SHOWMAXIMIZED As Short = 3
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function tapiRequestMakeCall Lib "tapi32" (ByVal lpszdestaddress As String, ByVal lpszappname As String, ByVal lpszcalledparty As String, ByVal lpszcomment As String) As Long
    Public ViewDetails As String
    ' Mono has no OleDb provider (its OleDb constructors and finalizers throw), so the OleDb
    ' objects below are declared without New.
    Public cnn As OleDbConnection
    Public cmd As OleDbCommand
    Public adapt As OleDbDataAdapter
    Public conn As OleDbConnection
    Public WithEvents BS As New BindingSource
    Public con As OleDbConnection
    Public da As OleDbDataReader
    Public dbval As Integer
    Public sel As OleDbCommand
    Public con1 As OleDbConnection
    Public strconn As String = ""
    Public Vflag As Boolean = False
    Public searchtype As String
    Public textf As String
    Public sd As New SaveFileDialog
    Public od As New OpenFileDialog
    Public myimage As String = ""
    Public myFile As String = ""

    Public Scan As Boolean = True

    Public Function InternetStatus() As Boolean

        ' IsAvailable reports whether any network connection is up, not whether the internet can
        ' be reached.
        If My.Computer.Network.IsAvailable Then
            Return True
        Else
            Return False
        End If

    End Function

    'This function is used to fill any combobox with rows in specfic table
    'TABLE is name of the table which hold the fields
    'FIELD is the field that shall be filled in combobox
    'COMBO is the combobox name
    Public Sub FILLCOMBOBOXITEMS1(ByVal TABLE As String, ByVal FIELD As String, ByVal COMBO As Object)
        On Error Resume Next
        Dim adapter As OleDbDataAdapter
        Dim ds As New DataSet              ' Create data objects
        Dim SQL As String
        Dim I As Integer

        ' Add values from db table
        SQL = "SELECT DISTINCT " & FIELD & " FROM " & TABLE
        ' This uses cnn, whose connection string is never set in this module, so it must be
        ' assigned before this is called.
        adapter = New OleDbDataAdapter(SQL, cnn)
        ds.Clear()
        adapter.Fill(ds, "TBL")
        COMBO.Items.Clear()
        For I = 0 To ds.Tables("TBL").Rows.Count - 1
            COMBO.Items.Add(ds.Tables("TBL").Rows(I)(0))
        Next
        adapter.Dispose()    ' dispose the adapter object
    End Sub

    Public Sub GETSERVERNAMEANDDATABASENAME(ByVal rpt As Object, ByVal DATABASENAME As String, Optional ByVal PASSWORD As String = "", Optional ByVal USER As String = "")
        Dim i As Integer
        Dim r As New TableLogOnInfo
        r.ConnectionInfo.ServerName = My.Computer.Name & "\SQLEXPRESS"
        r.ConnectionInfo.DatabaseName = DATABASENAME
        r.ConnectionInfo.Password = PASSWORD
        r.ConnectionInfo.UserID = USER
        ' Integrated security is set, which matches the Windows-authentication connection strings
        ' used elsewhere in this module.
        r.ConnectionInfo.IntegratedSecurity = True

        ' Each table in the report keeps its own logon, so the same info is applied to every
        ' table.
        For i = 0 To rpt.Database.Tables.Count - 1
            rpt.Database.Tables(i).ApplyLogOnInfo(r)
        Next
    End Sub

    ''' <summary>
    ''' It returns True only when the query finds HOUSEDB. When no row comes back, it also shows a
    ''' notice before returning False.
    ''' </summary>
    Public Function GETATTACHDATABASENAME() As Boolean
        'this function checks whether the database HOUSEDB is attached to the sql server
        On Error Resume Next
        ' DECLARE VALUES
        Dim adapter1 As SqlDataAdapter
        Dim ds As New DataSet              ' Create data objects
        Dim SQL As String
        ' This connects to tempdb so the login still works when HOUSEDB is not attached.
        ' has_dbaccess limits the match to databases the current Windows login can open.
        Dim mycon2 As New SqlConnection("Data Source=" & My.Computer.Name & "\SQLEXPRESS;Initial Catalog=tempdb;Integrated Security=SSPI;")
        ' Add values from db table
        SQL = "Select DISTINCT name from master.dbo.sysdatabases where name Like 'HOUSEDB' and has_dbaccess(Name) = 1 "
        adapter1 = New SqlDataAdapter(SQL, mycon2)
        ds.Clear()
        adapter1.Fill(ds)
        If ds.Tables(0).Rows.Count = 0 Then
            GETATTACHDATABASENAME = False
            MessageBox.Show(" قاعدة البيانات  'HOUSEDB'غير متصلة بالسرفر جارى عمل الاتصال" & vbCrLf & vbCrLf & " من فضلك انتظر قليلاَ                             ", My.Computer.Name, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading)
        Else
            GETATTACHDATABASENAME = True
        End If

        adapter1.Dispose()    ' dispose the adapter object
        mycon2.Dispose()
    End Function
    Public Sub ATTACHDATABASENAME(ByVal MYDBNAME As String, ByVal filepathprimary As String, ByVal filepathlog As String)
        'ATTACH SPECIFIED DATABASE WITH SERVER BUT THERE SHALL FILES FOR THAT DATABASE
        Dim r As Integer

        Dim mycon2 As New SqlConnection("Data Source=" & My.Computer.Name & "\SQLEXPRESS;Initial Catalog=tempdb;Integrated Security=SSPI;")
        Try
            Dim cmd As New SqlCommand
            cmd.CommandType = CommandType.Text
            cmd.Connection = mycon2
            If mycon2.State = ConnectionState.Open Then mycon2.Close()
            mycon2.Open()
            ' sp_attach_db needs both the data file and the log file paths, and the paths are
            ' resolved on the machine running SQL Server. Any failure is only shown in a message
            ' box, and the caller gets no result back.
            cmd.CommandText = "EXEC sp_attach_db @dbname, @filename1, @filename2"
            cmd.Parameters.AddWithValue("@dbname", MYDBNAME)
            cmd.Parameters.AddWithValue("@filename1", filepathprimary)
            cmd.Parameters.AddWithValue("@filename2", filepathlog)
            cmd.ExecuteNonQuery()
            mycon2.Dispose()
            MessageBox.Show("تم انشاء اتصال  قاعدة البيانات 'HOUSEDB' بالسرفر ", "ATTCH DATABASE", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)

        Catch ex As Exception
            mycon2.Dispose()
            r = MessageBox.Show("فشل البرنامج فى انشاء اتصال  قاعدة البيانات 'HOUSEDB' بالسرفر", "ATTCH DATABASE", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
        End Try

    End Sub
    Public Sub FILLCOMBOBOX(ByVal TABLE As String, ByVal FIELD As String, ByVal COMBO As Object)
        ' This is the routine to fill list box control or combobox and it's taking 3 parameters
        ' TABLE is name of the table which hold the fields
        ' FIELD is the field that shall be filled in combobox or list box
        ' COMBO is the combobox or list box name
        On Error Resume Next

        ' DECLARE VALUES
        Dim adapter As SqlDataAdapter
        Dim bsource As New BindingSource
        Dim ds As New DataSet              ' Create data objects
        Dim SQL As String
        ' Add values from db table
        SQL = "SELECT DISTINCT " & FIELD & " FROM " & TABLE
        ' SqlConnection1 is never given a connection string in this module, so it must be set
        ' before use. Fill opens and closes a closed connection itself.
        adapter = New SqlDataAdapter(SQL, SqlConnection1)
        adapter.Fill(ds, "TBL")
        bsource.DataSource = ds
        bsource.DataMember = "TBL"
        COMBO.Items.Clear()
        COMBO.DataSource = bsource
        ' Display and value both come from FIELD, so SelectedValue is the shown text.
        COMBO.DisplayMember = FIELD
        COMBO.ValueMember = FIELD
        adapter.Dispose()    ' dispose the adapter object
    End Sub
    Public Sub FILLCOMBOBOXITEMS(ByVal TABLE As String, ByVal FIELD As String, ByVal COMBO As Object)
        ' This is the routine to fill any combobox with rows in specfic table
        ' TABLE is name of the table which hold the fields
        ' FIELD is the field that shall be filled in combobox
        ' COMBO is the combobox name
        On Error Resume Next

        ' DECLARE VALUES
        Dim adapter As SqlDataAdapter
        Dim ds As New DataSet              ' Create data objects
        Dim SQL As String
        Dim I As Integer

        ' Add values from db table
        SQL = "SELECT DISTINCT " & FIELD & " FROM " & TABLE
        adapter = New SqlDataAdapter(SQL, SqlConnection1)
        ds.Clear()
        adapter.Fill(ds, "TBL")
        COMBO.Items.Clear()

        For I = 0 To ds.Tables("TBL").Rows.Count - 1
            COMBO.Items.Add(ds.Tables("TBL").Rows(I)(0))
        Next
        adapter.Dispose()    ' dispose the adapter object
    End Sub
    Public Sub MYSHUTDOWN(ByVal OPERATION As Byte)
        'This is the routine to shutdown computer, restart, log off
        On Error Resume Next
        Dim x
        Select Case OPERATION
            Case 0
                x = MessageBox.Show("هل تريد غلق الجهاز", "اغلاق الجهاز ", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
                If x = vbYes Then
                    ' -f closes running programs without asking them, and -t 0 acts at once. 0
                    ' means shut down, 1 restart and 2 log off; any other value does nothing. No
                    ' is the default button.
                    Shell("shutdown -s -f -t 0", vbMinimizedFocus)
                Else
                    Exit Sub
                End If

            Case 1
                x = MessageBox.Show("هل تريد اعادة تشغيل الويندز ", "اعادة تشغيل الويندز ", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
                If x = vbYes Then
                    Shell("shutdown -r -f -t 0", vbMinimizedFocus)
                Else
                    Exit Sub
                End If
            Case 2
                x = MessageBox.Show("هل تريد عمل Log Off ", "Log Off ", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
                If x = vbYes Then
                    Shell("shutdown -l -f -t 0", vbMinimizedFocus)
                Else
                    Exit Select
                End If
        End Select
    End Sub
    Public Sub MYDELETERECORD(ByVal TABLE As String, ByVal FIELD As String, ByVal TXT As Object, ByVal BS As BindingSource, Optional ByVal FIELDtextornumer As Boolean = True)
        'This is the Sub to delete any record from Data Table and it is taking 5 parameter
        'TABLE is the table needed to delete record from it
        'FIELD is the keyfield for the table
        'TXT is the textbox that has the value for the key field  that shall be deleted
        'BS is the name of the binding source and by Default FIELDtextornumer=True means that
        'keyfield is numeric so we set its value to false if it is character
        On Error Resume Next
        Dim r As Integer
        Dim SQL As String = ""
        Dim KEYVALUE As Object
        'DELETE THE RECORD FROM DATABASE

        If FIELDtextornumer Then
            SQL = "DELETE FROM " & TABLE & " WHERE " & FIELD & "=@KEYVALUE"
            ' In numeric mode, text that is not numeric becomes DBNull. "= NULL" matches no row in
            ' SQL, so nothing is deleted.
            If IsNumeric(TXT.Text.Trim) Then KEYVALUE = TXT.Text.Trim Else KEYVALUE = DBNull.Value

        Else
            SQL = "DELETE FROM " & TABLE & " WHERE " & FIELD & "=@KEYVALUE"
            KEYVALUE = TXT.Text.Trim
        End If
        ' An empty binding source means there is no current record, so no delete is attempted.
        If BS.Count > 0 Then

            r = MessageBox.Show("سبنم حذف السجل الحالى", "حذف سجل " & TABLE, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
            If r = vbYes Then
                Dim cmd As New SqlCommand
                cmd.CommandType = CommandType.Text
                cmd.Connection = SqlConnection1
                ' Closing first keeps Open from failing on a connection that is already open.
                If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
                SqlConnection1.Open()
                cmd.CommandText = SQL
                cmd.Parameters.AddWithValue("@KEYVALUE", KEYVALUE)
                ' Only the database row is deleted. The binding source still holds it until the
                ' caller reloads.
                cmd.ExecuteNonQuery()
                SqlConnection1.Close()
                If Err.Number <> 0 Then MessageBox.Show("فشل البرنامج فى حذف السجل", "حذف سجل", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
            Else
                MessageBox.Show("تم ايقاف عملية الحذف", "حذف سجل", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
                Exit Sub
            End If
        Else
            MessageBox.Show(" لايوجد سجل حالى لاتمام عملية الحذف", "حذف سجل", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
        End If

    End Sub

    ''' <summary>
    ''' An unrecognised CURRENCY matches no Case and returns an empty string.
    ''' </summary>
    Public Function CALSATRO(ByVal AMOUNT As Decimal, ByVal CURRENCY As String) As String
        On Error Resume Next
        ' AMOUNT IS THE NUMBER TO WRITE IN LETTERS AND CURRENCY IS ITS CURRENCY
        ' the currency are as follow:
        ' egypt USA Weight
        Dim mstr As String
        Dim CUR01, CUR02 As String
        Dim CUR1, CUR2 As String
        Dim ONE As String
        Dim SUB1, SUB2 As String
        Dim n As Decimal
        Dim nn As Decimal
        Dim XHAN1 As String
        nn = 0
        n = 0
        CUR01 = ""
        CUR02 = ""
        SUB1 = ""
        CUR1 = ""
        SUB2 = ""
        CUR2 = ""
        ONE = ""
        XHAN1 = ""
        mstr = ""

        ' this is for arabic currency

        Select Case CURRENCY
            Case "EGYPT"
                CUR01 = " جنيها "
                CUR02 = " قرشا "
                SUB1 = " قروش "
                SUB2 = " جنيهات "
                ' Abs drops the sign, so -12.50 is spelled the same as 12.50.
                n = Int(Math.Abs(AMOUNT))
                ' Only the last two digits of the two-decimal form are kept as the fraction, so
                ' 1234.56 gives nn = 56 and 0.05 gives nn = 5. Format rounds to two places first,
                ' and any minus sign sits at the left, so it never reaches these digits.
                nn = Val(Microsoft.VisualBasic.Right(Format(AMOUNT, "000000000000.00"), 2))
                ONE = AmountWord(n)
                XHAN1 = AmountWord(nn)
                ' Later Ifs overwrite earlier ones, so the nn = 0 cases must stay last. Zero also
                ' satisfies nn <= 2, and those two checks replace what that branch wrote.
                If ONE <> "" And nn <= 2 Then
                    mstr = ONE & CUR01 & " و " & XHAN1 & CUR02 & "فقط لاغير "
                End If
                ' The counted noun takes one form for 0 to 2, a plural form for 3 to 9 and the
                ' singular again above 9.
                If ONE <> "" And nn >= 3 And nn <= 9 Then
                    mstr = ONE & CUR01 & " و " & XHAN1 & SUB1 & "فقط لاغير "
                End If
                If ONE <> "" And nn > 9 Then
                    mstr = ONE & CUR01 & " و " & XHAN1 & CUR02 & "فقط لاغير "
                End If
                If ONE = "" And nn <= 2 Then
                    mstr = XHAN1 & CUR02 & "فقط لاغير "
                End If

                If ONE = "" And nn >= 3 And nn <= 9 Then
                    mstr = XHAN1 & SUB1 & "فقط لاغير "
                End If
                If ONE = "" And nn > 9 Then
                    mstr = XHAN1 & CUR02 & "فقط لاغير "
                End If
                ' A total of zero returns an empty string, because AmountWord returns "" for 0.
                If ONE = "" And nn = 0 Then
                    mstr = ""
                End If
                If ONE <> "" And nn = 0 Then
                    mstr = ONE & CUR01 & "فقط لاغير "
                End If

            Case "USA"
                CUR1 = " دولار "
                CUR2 = " سنتاً "
                SUB2 = "سنتات"
                n = Int(Math.Abs(AMOUNT))
                nn = Val(Microsoft.VisualBasic.Right(Format(AMOUNT, "000000000000.00"), 2))
                ONE = AmountWord(n)
                XHAN1 = AmountWord(nn)
                If ONE <> "" And nn <= 2 Then
                    mstr = ONE & CUR1 & " و " & XHAN1 & CUR2 & "فقط لاغير "
                End If
                If ONE <> "" And nn >= 3 And nn <= 9 Then
                    mstr = ONE & CUR1 & " و " & XHAN1 & " " & SUB2 & " فقط لاغير "
                End If
                If ONE <> "" And nn > 9 Then
                    mstr = ONE & CUR1 & " و " & XHAN1 & CUR2 & "فقط لاغير "
                End If
                If ONE = "" And nn <= 2 Then
                    mstr = XHAN1 & CUR2 & "فقط لاغير "
                End If

                If ONE = "" And nn >= 3 And nn <= 9 Then
                    mstr = XHAN1 & " " & SUB2 & " فقط لاغير "
                End If
                If ONE = "" And nn > 9 Then
                    mstr = XHAN1 & CUR2 & "فقط لاغير "
                End If
                If ONE = "" And nn = 0 Then
                    mstr = ""
                End If
                If ONE <> "" And nn = 0 Then
                    mstr = ONE & CUR1 & "فقط لاغير "
                End If

            Case "WEIGHT"
                CUR1 = " طن "
                CUR2 = " كيلو جرام "
                SUB2 = "كيلو جرامات"
                n = Int(Math.Abs(AMOUNT))
                ' Weight uses three decimals, so the fraction counts kilograms per tonne: 2.5
                ' gives n = 2 and nn = 500.
                nn = Val(Microsoft.VisualBasic.Right(Format(AMOUNT, "000000000000.000"), 3))
                ONE = AmountWord(n)
                XHAN1 = AmountWord(nn)
                If ONE <> "" And nn <= 2 Then
                    mstr = ONE & CUR1 & " و " & XHAN1 & CUR2 & "فقط لاغير "
                End If
                If ONE <> "" And nn >= 3 And nn <= 9 Then
                    mstr = ONE & CUR1 & " و " & XHAN1 & SUB2 & "فقط لاغير "
                End If
                If ONE <> "" And nn > 9 Then
                    mstr = ONE & CUR1 & " و " & XHAN1 & CUR2 & "فقط لاغير "
                End If
                If ONE = "" And nn <= 2 Then
                    mstr = XHAN1 & CUR2 & "فقط لاغير "
                End If

                If ONE = "" And nn >= 3 And nn <= 9 Then
                    mstr = XHAN1 & SUB2 & "فقط لاغير "
                End If
                If ONE = "" And nn > 9 Then
                    mstr = XHAN1 & CUR2 & "فقط لاغير "
                End If
                If ONE = "" And nn = 0 Then
                    mstr = ""
                End If
                If ONE <> "" And nn = 0 Then
                    mstr = ONE & CUR1 & "فقط لاغير "
                End If
        End Select

        CALSATRO = mstr
    End Function
    ''' <summary>
    ''' Zero leaves every part empty and returns "". CALSATRO relies on that to detect a missing
    ''' whole part.
    ''' </summary>
    Private Function AmountWord(ByVal AMOUNT As Decimal) As String
        'This is the routine to convert amount to words
        On Error Resume Next
        Dim LETALL, ftstr, strstr, thnstr, mlstr, thmahstr, BTRstr As String
        Dim H1 As Decimal
        Dim a1, AMOUNT01, AMOUNT02 As Decimal
        ftstr = ""
        strstr = ""
        thnstr = ""
        mlstr = ""
        thmahstr = ""
        BTRstr = ""
        H1 = 0
        a1 = 0
        AMOUNT01 = 0
        AMOUNT02 = 0
        LETALL = ""
        ' The amount is padded to 12 digits and read by fixed position. Position 12 is units, 11
        ' tens, 10 hundreds, 7-9 the thousands group, 4-6 millions and 1-3 billions. This holds
        ' only for values below 1,000,000,000,000. Example: 1,234,567 becomes "000001234567".
        a1 = Int(AMOUNT)
        LETALL = Format(a1, "000000000000")
        AMOUNT01 = Val(Mid(LETALL, 12, 1))

        Select Case AMOUNT01
            Case 1
                ftstr = "واحد"
            Case 2
                ftstr = "اثنان"
            Case 3
                ftstr = "ثلاثة"
            Case 4
                ftstr = "اربعة"
            Case 5
                ftstr = "خمسة"
            Case 6
                ftstr = "ستة"
            Case 7
                ftstr = "سبعة"
            Case 8
                ftstr = "ثمانية"
            Case 9
                ftstr = "تسعة"
        End Select
        AMOUNT02 = Val(Mid(LETALL, 11, 1))
        Select Case AMOUNT02
            Case 1
                strstr = "عشر"
            Case 2
                strstr = "عشرون"
            Case 3
                strstr = "ثلاثون"
            Case 4
                strstr = "اربعون"
            Case 5
                strstr = "خمسون"
            Case 6
                strstr = "ستون"
            Case 7
                strstr = "سبعون"
            Case 8
                strstr = "ثمانون"
            Case 9
                strstr = "تسعون"
        End Select
        If ftstr <> "" And AMOUNT02 > 1 Then
            strstr = ftstr & " و" & strstr
        End If
        If strstr = "" Then
            strstr = ftstr
        End If
        ' Exactly 10 takes the suffixed form of the tens word. 11 and 12 have fixed words. 13 to
        ' 19 put the unit before the tens word with no "and".
        If AMOUNT01 = 0 And AMOUNT02 = 1 Then
            strstr = strstr & "ة"
        End If
        If AMOUNT01 = 1 And AMOUNT02 = 1 Then
            strstr = "احدى عشر"
        End If
        If AMOUNT01 = 2 And AMOUNT02 = 1 Then
            strstr = "اثنى عشر"
        End If
        If AMOUNT01 > 2 And AMOUNT02 = 1 Then
            strstr = ftstr & " " & strstr
        End If
        AMOUNT02 = Val(Mid(LETALL, 10, 1))

        Select Case AMOUNT02
            Case 1
                thnstr = "مائة"
            Case 2
                thnstr = "مئتان"
            ' For hundreds of 3 to 9, the unit word is built by recursion and its last character
            ' is dropped before the hundred word is added. The recursive call gets a single digit,
            ' so it cannot recurse again.
            Case Is > 2
                thnstr = Microsoft.VisualBasic.Left(AmountWord(AMOUNT02), Len(AmountWord(AMOUNT02)) - 1) & "مائة"


        End Select
        If thnstr <> "" And strstr <> "" Then
            thnstr = thnstr & " و" & strstr
        End If
        If thnstr = "" Then
            thnstr = strstr
        End If

        H1 = Val(Mid(LETALL, 7, 3))
        Select Case H1
            Case 1
                mlstr = "الف"
            Case 2
                mlstr = "الفان"
            ' Groups of 3 to 10 take the plural noun and groups above 10 take the singular.
            ' Example: 25,000 gives AmountWord(25) followed by the singular thousand word. Each
            ' recursive call gets at most 999, so the recursion ends.
            Case 3 To 10

                mlstr = AmountWord(H1) & " آلاف"
            Case Is > 10
                mlstr = AmountWord(H1) & " الف"
        End Select
        If mlstr <> "" And thnstr <> "" Then
            mlstr = mlstr & " و" & thnstr
        End If
        If mlstr = "" Then
            mlstr = thnstr
        End If

        H1 = Val(Mid(LETALL, 4, 3))
        Select Case H1
            Case 1
                thmahstr = "مليون"
            Case 2
                thmahstr = "مليونان"
            Case 3 To 10
                thmahstr = AmountWord(H1) & " ملايين"
            Case Is > 10
                thmahstr = AmountWord(H1) & " مليون"
        End Select
        If thmahstr <> "" And mlstr <> "" Then
            thmahstr = thmahstr & " و" & mlstr
        End If
        If thmahstr = "" Then
            thmahstr = mlstr
        End If

        H1 = Val(Mid(LETALL, 1, 3))
        Select Case H1
            Case 1
                BTRstr = "مليار"
            Case 2
                BTRstr = "ملياران"
            ' Billions have no separate plural form for 3 to 10.
            Case Is > 2
                BTRstr = AmountWord(H1) & " مليار"
        End Select
        If BTRstr <> "" And thmahstr <> "" Then
            BTRstr = BTRstr & " و" & thmahstr
        End If
        If BTRstr = "" Then
            BTRstr = thmahstr
        End If

        AmountWord = BTRstr
    End Function
    Public Sub CLEARDATA(ByVal frm As Form, ByVal gbx As GroupBox)
        'This is the routine to clear all data in page (which has groupbox name is gbx) and it is taking two parameters
        'gbx is the group box name that contain data
        'frm the name of form has this data
        On Error Resume Next
        ' Only direct children of the form are visited. Fields placed inside group boxes or panels
        ' are not cleared by this loop.
        For Each ctl As Control In frm.Controls
            If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Then
                ctl.Text = ""
            End If
            If gbx Is Nothing Then Continue For
            For Each chk As CheckBox In gbx.Controls
                If TypeOf chk Is CheckBox Then
                    chk.Checked = False
                End If
            Next
        Next
    End Sub
    Public Sub CLEARDATA1(ByVal frm As Form)
        'This is the routine to clear all textboxes and comboboxes in a form and it is taking one parameter
        'frm the name of form has this data
        On Error Resume Next
        ' Only direct children of the form are cleared; nested containers are not searched.
        For Each ctl As Control In frm.Controls
            If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Then
                ctl.Text = ""
            End If

        Next
    End Sub


End Module
End Namespace

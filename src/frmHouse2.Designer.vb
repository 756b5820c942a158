Namespace House
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHouse2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TEXT2 As System.Windows.Forms.TextBox
    Friend WithEvents TEXT3 As System.Windows.Forms.TextBox
    Friend WithEvents TEXT4 As System.Windows.Forms.TextBox
    Friend WithEvents TEXT5 As System.Windows.Forms.TextBox
    Friend WithEvents TEXT8 As System.Windows.Forms.TextBox
    Friend WithEvents TEXT9 As System.Windows.Forms.TextBox
    Friend WithEvents TEXT1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TEXT11 As System.Windows.Forms.TextBox
    Friend WithEvents TEXT6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TEXT7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents PRINTBUTTON As System.Windows.Forms.Button
    Friend WithEvents SAVEBUTTON As System.Windows.Forms.Button
    Friend WithEvents BUTTONCANCEL As System.Windows.Forms.Button
    Friend WithEvents EDITBUTTON As System.Windows.Forms.Button
    Friend WithEvents DELETEBUTTON As System.Windows.Forms.Button
    Friend WithEvents ADDBUTTON As System.Windows.Forms.Button
    Friend WithEvents RECORDSLABEL As System.Windows.Forms.Label
    Friend WithEvents LASTBUTTON As System.Windows.Forms.Button
    Friend WithEvents NEXTBUTTON As System.Windows.Forms.Button
    Friend WithEvents PREVIOUSBUTTON As System.Windows.Forms.Button
    Friend WithEvents FIRSTBUTTON As System.Windows.Forms.Button
    Friend WithEvents TEXT10 As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHouse2))
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TEXT2 = New System.Windows.Forms.TextBox
        Me.TEXT3 = New System.Windows.Forms.TextBox
        Me.TEXT4 = New System.Windows.Forms.TextBox
        Me.TEXT5 = New System.Windows.Forms.TextBox
        Me.TEXT8 = New System.Windows.Forms.TextBox
        Me.TEXT9 = New System.Windows.Forms.TextBox
        Me.TEXT1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TEXT11 = New System.Windows.Forms.TextBox
        Me.TEXT6 = New System.Windows.Forms.DateTimePicker
        Me.TEXT7 = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.TEXT10 = New System.Windows.Forms.TextBox
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.PRINTBUTTON = New System.Windows.Forms.Button
        Me.SAVEBUTTON = New System.Windows.Forms.Button
        Me.BUTTONCANCEL = New System.Windows.Forms.Button
        Me.EDITBUTTON = New System.Windows.Forms.Button
        Me.DELETEBUTTON = New System.Windows.Forms.Button
        Me.ADDBUTTON = New System.Windows.Forms.Button
        Me.RECORDSLABEL = New System.Windows.Forms.Label
        Me.LASTBUTTON = New System.Windows.Forms.Button
        Me.NEXTBUTTON = New System.Windows.Forms.Button
        Me.PREVIOUSBUTTON = New System.Windows.Forms.Button
        Me.FIRSTBUTTON = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(727, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(57, 19)
        Me.Label9.TabIndex = 302
        Me.Label9.Text = "المستأجر"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(690, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(94, 19)
        Me.Label8.TabIndex = 301
        Me.Label8.Text = "تليفون المستأجر"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(738, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(46, 19)
        Me.Label7.TabIndex = 300
        Me.Label7.Text = "المؤجر"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(701, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(83, 19)
        Me.Label6.TabIndex = 299
        Me.Label6.Text = "تليفون المؤجر"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(680, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(104, 19)
        Me.Label5.TabIndex = 298
        Me.Label5.Text = "تاريخ بداية الايجار"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(737, 219)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(47, 19)
        Me.Label4.TabIndex = 297
        Me.Label4.Text = "العنوان"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(713, 193)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(71, 19)
        Me.Label3.TabIndex = 296
        Me.Label3.Text = "سعر الايجار"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(678, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(106, 19)
        Me.Label2.TabIndex = 295
        Me.Label2.Text = "تاريخ نهاية الايجار"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(755, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(27, 19)
        Me.Label1.TabIndex = 294
        Me.Label1.Text = "كود"
        '
        'TEXT2
        '
        Me.TEXT2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TEXT2.Location = New System.Drawing.Point(342, 34)
        Me.TEXT2.Name = "TEXT2"
        Me.TEXT2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TEXT2.Size = New System.Drawing.Size(336, 26)
        Me.TEXT2.TabIndex = 1
        Me.TEXT2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TEXT3
        '
        Me.TEXT3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TEXT3.Location = New System.Drawing.Point(342, 60)
        Me.TEXT3.Name = "TEXT3"
        Me.TEXT3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TEXT3.Size = New System.Drawing.Size(336, 26)
        Me.TEXT3.TabIndex = 2
        Me.TEXT3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TEXT4
        '
        Me.TEXT4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TEXT4.Location = New System.Drawing.Point(342, 86)
        Me.TEXT4.Name = "TEXT4"
        Me.TEXT4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TEXT4.Size = New System.Drawing.Size(336, 26)
        Me.TEXT4.TabIndex = 3
        Me.TEXT4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TEXT5
        '
        Me.TEXT5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TEXT5.Location = New System.Drawing.Point(342, 112)
        Me.TEXT5.Name = "TEXT5"
        Me.TEXT5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TEXT5.Size = New System.Drawing.Size(336, 26)
        Me.TEXT5.TabIndex = 4
        Me.TEXT5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TEXT8
        '
        Me.TEXT8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TEXT8.Location = New System.Drawing.Point(342, 190)
        Me.TEXT8.Name = "TEXT8"
        Me.TEXT8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TEXT8.Size = New System.Drawing.Size(336, 26)
        Me.TEXT8.TabIndex = 7
        Me.TEXT8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TEXT9
        '
        Me.TEXT9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TEXT9.Location = New System.Drawing.Point(342, 216)
        Me.TEXT9.Name = "TEXT9"
        Me.TEXT9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TEXT9.Size = New System.Drawing.Size(336, 26)
        Me.TEXT9.TabIndex = 8
        Me.TEXT9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TEXT1
        '
        Me.TEXT1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TEXT1.Location = New System.Drawing.Point(342, 8)
        Me.TEXT1.Name = "TEXT1"
        Me.TEXT1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TEXT1.Size = New System.Drawing.Size(336, 26)
        Me.TEXT1.TabIndex = 0
        Me.TEXT1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(746, 271)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label10.Size = New System.Drawing.Size(38, 19)
        Me.Label10.TabIndex = 315
        Me.Label10.Text = "البيان"
        '
        'TEXT11
        '
        Me.TEXT11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TEXT11.Location = New System.Drawing.Point(342, 268)
        Me.TEXT11.Name = "TEXT11"
        Me.TEXT11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TEXT11.Size = New System.Drawing.Size(336, 26)
        Me.TEXT11.TabIndex = 10
        Me.TEXT11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TEXT6
        '
        Me.TEXT6.CalendarMonthBackground = System.Drawing.Color.Pink
        Me.TEXT6.CalendarTitleBackColor = System.Drawing.Color.Pink
        Me.TEXT6.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.TEXT6.CalendarTrailingForeColor = System.Drawing.Color.Black
        Me.TEXT6.CustomFormat = "dd/MM/yyyy"
        Me.TEXT6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TEXT6.Location = New System.Drawing.Point(342, 138)
        Me.TEXT6.Name = "TEXT6"
        Me.TEXT6.RightToLeftLayout = True
        Me.TEXT6.Size = New System.Drawing.Size(336, 26)
        Me.TEXT6.TabIndex = 5
        '
        'TEXT7
        '
        Me.TEXT7.CalendarMonthBackground = System.Drawing.Color.Pink
        Me.TEXT7.CalendarTitleBackColor = System.Drawing.Color.Pink
        Me.TEXT7.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.TEXT7.CalendarTrailingForeColor = System.Drawing.Color.Black
        Me.TEXT7.CustomFormat = "dd/MM/yyyy"
        Me.TEXT7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TEXT7.Location = New System.Drawing.Point(342, 164)
        Me.TEXT7.Name = "TEXT7"
        Me.TEXT7.RightToLeftLayout = True
        Me.TEXT7.Size = New System.Drawing.Size(336, 26)
        Me.TEXT7.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(707, 245)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label11.Size = New System.Drawing.Size(77, 19)
        Me.Label11.TabIndex = 319
        Me.Label11.Text = "وصف الوحدة"
        '
        'TEXT10
        '
        Me.TEXT10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TEXT10.Location = New System.Drawing.Point(342, 242)
        Me.TEXT10.Name = "TEXT10"
        Me.TEXT10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TEXT10.Size = New System.Drawing.Size(336, 26)
        Me.TEXT10.TabIndex = 9
        Me.TEXT10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.Pink
        Me.TreeView1.Location = New System.Drawing.Point(8, 8)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(329, 287)
        Me.TreeView1.TabIndex = 368
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.Pink
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(8, 385)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(770, 136)
        Me.ListView1.TabIndex = 367
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'PRINTBUTTON
        '
        Me.PRINTBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.PRINTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PRINTBUTTON.ForeColor = System.Drawing.Color.Black
        Me.PRINTBUTTON.Location = New System.Drawing.Point(8, 347)
        Me.PRINTBUTTON.Name = "PRINTBUTTON"
        Me.PRINTBUTTON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PRINTBUTTON.Size = New System.Drawing.Size(72, 32)
        Me.PRINTBUTTON.TabIndex = 366
        Me.PRINTBUTTON.Text = "طباعة"
        Me.PRINTBUTTON.UseVisualStyleBackColor = False
        '
        'SAVEBUTTON
        '
        Me.SAVEBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.SAVEBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SAVEBUTTON.ForeColor = System.Drawing.Color.Black
        Me.SAVEBUTTON.Location = New System.Drawing.Point(296, 347)
        Me.SAVEBUTTON.Name = "SAVEBUTTON"
        Me.SAVEBUTTON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SAVEBUTTON.Size = New System.Drawing.Size(72, 32)
        Me.SAVEBUTTON.TabIndex = 365
        Me.SAVEBUTTON.Text = "حفظ "
        Me.SAVEBUTTON.UseVisualStyleBackColor = False
        '
        'BUTTONCANCEL
        '
        Me.BUTTONCANCEL.BackColor = System.Drawing.Color.Transparent
        Me.BUTTONCANCEL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BUTTONCANCEL.ForeColor = System.Drawing.Color.Black
        Me.BUTTONCANCEL.Location = New System.Drawing.Point(152, 347)
        Me.BUTTONCANCEL.Name = "BUTTONCANCEL"
        Me.BUTTONCANCEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BUTTONCANCEL.Size = New System.Drawing.Size(72, 32)
        Me.BUTTONCANCEL.TabIndex = 364
        Me.BUTTONCANCEL.Text = "الغاء"
        Me.BUTTONCANCEL.UseVisualStyleBackColor = False
        '
        'EDITBUTTON
        '
        Me.EDITBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.EDITBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EDITBUTTON.ForeColor = System.Drawing.Color.Black
        Me.EDITBUTTON.Location = New System.Drawing.Point(224, 347)
        Me.EDITBUTTON.Name = "EDITBUTTON"
        Me.EDITBUTTON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EDITBUTTON.Size = New System.Drawing.Size(72, 32)
        Me.EDITBUTTON.TabIndex = 363
        Me.EDITBUTTON.Text = "تعديل"
        Me.EDITBUTTON.UseVisualStyleBackColor = False
        '
        'DELETEBUTTON
        '
        Me.DELETEBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.DELETEBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DELETEBUTTON.ForeColor = System.Drawing.Color.Black
        Me.DELETEBUTTON.Location = New System.Drawing.Point(80, 347)
        Me.DELETEBUTTON.Name = "DELETEBUTTON"
        Me.DELETEBUTTON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DELETEBUTTON.Size = New System.Drawing.Size(72, 32)
        Me.DELETEBUTTON.TabIndex = 362
        Me.DELETEBUTTON.Text = "حذف"
        Me.DELETEBUTTON.UseVisualStyleBackColor = False
        '
        'ADDBUTTON
        '
        Me.ADDBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.ADDBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ADDBUTTON.ForeColor = System.Drawing.Color.Black
        Me.ADDBUTTON.Location = New System.Drawing.Point(368, 347)
        Me.ADDBUTTON.Name = "ADDBUTTON"
        Me.ADDBUTTON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ADDBUTTON.Size = New System.Drawing.Size(72, 32)
        Me.ADDBUTTON.TabIndex = 361
        Me.ADDBUTTON.Text = "اضافة"
        Me.ADDBUTTON.UseVisualStyleBackColor = False
        '
        'RECORDSLABEL
        '
        Me.RECORDSLABEL.BackColor = System.Drawing.Color.Pink
        Me.RECORDSLABEL.ForeColor = System.Drawing.Color.Black
        Me.RECORDSLABEL.Location = New System.Drawing.Point(88, 307)
        Me.RECORDSLABEL.Name = "RECORDSLABEL"
        Me.RECORDSLABEL.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RECORDSLABEL.Size = New System.Drawing.Size(216, 32)
        Me.RECORDSLABEL.TabIndex = 360
        Me.RECORDSLABEL.Text = "عدد السجلات"
        Me.RECORDSLABEL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LASTBUTTON
        '
        Me.LASTBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.LASTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LASTBUTTON.ForeColor = System.Drawing.Color.Black
        Me.LASTBUTTON.Location = New System.Drawing.Point(8, 307)
        Me.LASTBUTTON.Name = "LASTBUTTON"
        Me.LASTBUTTON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LASTBUTTON.Size = New System.Drawing.Size(40, 32)
        Me.LASTBUTTON.TabIndex = 359
        Me.LASTBUTTON.Text = "| <"
        Me.LASTBUTTON.UseVisualStyleBackColor = False
        '
        'NEXTBUTTON
        '
        Me.NEXTBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.NEXTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NEXTBUTTON.ForeColor = System.Drawing.Color.Black
        Me.NEXTBUTTON.Location = New System.Drawing.Point(48, 307)
        Me.NEXTBUTTON.Name = "NEXTBUTTON"
        Me.NEXTBUTTON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NEXTBUTTON.Size = New System.Drawing.Size(40, 32)
        Me.NEXTBUTTON.TabIndex = 358
        Me.NEXTBUTTON.Text = " <"
        Me.NEXTBUTTON.UseVisualStyleBackColor = False
        '
        'PREVIOUSBUTTON
        '
        Me.PREVIOUSBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.PREVIOUSBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PREVIOUSBUTTON.ForeColor = System.Drawing.Color.Black
        Me.PREVIOUSBUTTON.Location = New System.Drawing.Point(304, 307)
        Me.PREVIOUSBUTTON.Name = "PREVIOUSBUTTON"
        Me.PREVIOUSBUTTON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PREVIOUSBUTTON.Size = New System.Drawing.Size(40, 32)
        Me.PREVIOUSBUTTON.TabIndex = 357
        Me.PREVIOUSBUTTON.Text = "> "
        Me.PREVIOUSBUTTON.UseVisualStyleBackColor = False
        '
        'FIRSTBUTTON
        '
        Me.FIRSTBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.FIRSTBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FIRSTBUTTON.ForeColor = System.Drawing.Color.Black
        Me.FIRSTBUTTON.Location = New System.Drawing.Point(344, 307)
        Me.FIRSTBUTTON.Name = "FIRSTBUTTON"
        Me.FIRSTBUTTON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FIRSTBUTTON.Size = New System.Drawing.Size(40, 32)
        Me.FIRSTBUTTON.TabIndex = 356
        Me.FIRSTBUTTON.Text = "> |"
        Me.FIRSTBUTTON.UseVisualStyleBackColor = False
        '
        'frmHouse2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(790, 530)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.PRINTBUTTON)
        Me.Controls.Add(Me.SAVEBUTTON)
        Me.Controls.Add(Me.BUTTONCANCEL)
        Me.Controls.Add(Me.EDITBUTTON)
        Me.Controls.Add(Me.DELETEBUTTON)
        Me.Controls.Add(Me.ADDBUTTON)
        Me.Controls.Add(Me.RECORDSLABEL)
        Me.Controls.Add(Me.LASTBUTTON)
        Me.Controls.Add(Me.NEXTBUTTON)
        Me.Controls.Add(Me.PREVIOUSBUTTON)
        Me.Controls.Add(Me.FIRSTBUTTON)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TEXT10)
        Me.Controls.Add(Me.TEXT7)
        Me.Controls.Add(Me.TEXT6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TEXT11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TEXT2)
        Me.Controls.Add(Me.TEXT3)
        Me.Controls.Add(Me.TEXT4)
        Me.Controls.Add(Me.TEXT5)
        Me.Controls.Add(Me.TEXT8)
        Me.Controls.Add(Me.TEXT9)
        Me.Controls.Add(Me.TEXT1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEgyHouse2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "بيانات الايجار"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace

Namespace House
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHouseMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHouseMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MAIN4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMAIN1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMENU1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CMENU5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.CMENU6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.CMENU7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.CMAIN2 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMENU8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.CMENU9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.CMAIN3 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMENU14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.CMENU15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.TBUTTON1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.MAIN1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MENU1001 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.MENU1005 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MENU1006 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.MENU1007 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.MAIN2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MENU1008 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.MENU1009 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.MAIN3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MENU1014 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator
        Me.MENU1015 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.TSL1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TSL2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TSL3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TSL4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TSL5 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TSL6 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TBUTTON2 = New System.Windows.Forms.ToolStripButton
        Me.TBUTTON3 = New System.Windows.Forms.ToolStripButton
        Me.TBUTTON4 = New System.Windows.Forms.ToolStripButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.MAIN4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.BackColor = System.Drawing.Color.Pink
        Me.MenuStrip1.ContextMenuStrip = Me.MAIN4
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MAIN1, Me.MAIN2, Me.MAIN3})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.ShowItemToolTips = True
        '
        'MAIN4
        '
        Me.MAIN4.BackColor = System.Drawing.Color.Pink
        resources.ApplyResources(Me.MAIN4, "MAIN4")
        Me.MAIN4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMAIN1, Me.ToolStripSeparator24, Me.CMAIN2, Me.ToolStripSeparator25, Me.CMAIN3})
        Me.MAIN4.Name = "MAIN4"
        Me.MAIN4.OwnerItem = Me.TBUTTON1
        '
        'CMAIN1
        '
        Me.CMAIN1.BackColor = System.Drawing.Color.Pink
        Me.CMAIN1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMAIN1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMENU1, Me.ToolStripSeparator6, Me.CMENU5, Me.ToolStripSeparator10, Me.CMENU6, Me.ToolStripSeparator11, Me.CMENU7, Me.ToolStripSeparator14})
        Me.CMAIN1.Name = "CMAIN1"
        resources.ApplyResources(Me.CMAIN1, "CMAIN1")
        '
        'CMENU1
        '
        Me.CMENU1.BackColor = System.Drawing.Color.Pink
        Me.CMENU1.Name = "CMENU1"
        resources.ApplyResources(Me.CMENU1, "CMENU1")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator6.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'CMENU5
        '
        Me.CMENU5.BackColor = System.Drawing.Color.Pink
        Me.CMENU5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMENU5.Name = "CMENU5"
        resources.ApplyResources(Me.CMENU5, "CMENU5")
        '
        'ToolStripSeparator10
        '
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        Me.ToolStripSeparator10.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator10.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'CMENU6
        '
        Me.CMENU6.BackColor = System.Drawing.Color.Pink
        Me.CMENU6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMENU6.Name = "CMENU6"
        resources.ApplyResources(Me.CMENU6, "CMENU6")
        '
        'ToolStripSeparator11
        '
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        Me.ToolStripSeparator11.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator11.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'CMENU7
        '
        Me.CMENU7.BackColor = System.Drawing.Color.Pink
        Me.CMENU7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMENU7.Name = "CMENU7"
        resources.ApplyResources(Me.CMENU7, "CMENU7")
        '
        'ToolStripSeparator14
        '
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        Me.ToolStripSeparator14.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator14.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        resources.ApplyResources(Me.ToolStripSeparator24, "ToolStripSeparator24")
        '
        'CMAIN2
        '
        Me.CMAIN2.BackColor = System.Drawing.Color.Pink
        Me.CMAIN2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMAIN2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMENU8, Me.ToolStripSeparator15, Me.CMENU9, Me.ToolStripSeparator16})
        Me.CMAIN2.Name = "CMAIN2"
        resources.ApplyResources(Me.CMAIN2, "CMAIN2")
        '
        'CMENU8
        '
        resources.ApplyResources(Me.CMENU8, "CMENU8")
        Me.CMENU8.BackColor = System.Drawing.Color.Pink
        Me.CMENU8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMENU8.Name = "CMENU8"
        '
        'ToolStripSeparator15
        '
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        Me.ToolStripSeparator15.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator15.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'CMENU9
        '
        Me.CMENU9.BackColor = System.Drawing.Color.Pink
        Me.CMENU9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CMENU9.Name = "CMENU9"
        resources.ApplyResources(Me.CMENU9, "CMENU9")
        '
        'ToolStripSeparator16
        '
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        Me.ToolStripSeparator16.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator16.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        resources.ApplyResources(Me.ToolStripSeparator25, "ToolStripSeparator25")
        '
        'CMAIN3
        '
        Me.CMAIN3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMENU14, Me.ToolStripSeparator21, Me.CMENU15, Me.ToolStripSeparator22})
        Me.CMAIN3.Name = "CMAIN3"
        resources.ApplyResources(Me.CMAIN3, "CMAIN3")
        '
        'CMENU14
        '
        Me.CMENU14.BackColor = System.Drawing.Color.Pink
        Me.CMENU14.Name = "CMENU14"
        resources.ApplyResources(Me.CMENU14, "CMENU14")
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator21.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        resources.ApplyResources(Me.ToolStripSeparator21, "ToolStripSeparator21")
        '
        'CMENU15
        '
        Me.CMENU15.BackColor = System.Drawing.Color.Pink
        Me.CMENU15.Name = "CMENU15"
        resources.ApplyResources(Me.CMENU15, "CMENU15")
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator22.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        resources.ApplyResources(Me.ToolStripSeparator22, "ToolStripSeparator22")
        '
        'TBUTTON1
        '
        resources.ApplyResources(Me.TBUTTON1, "TBUTTON1")
        Me.TBUTTON1.BackColor = System.Drawing.Color.Pink
        Me.TBUTTON1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TBUTTON1.DropDown = Me.MAIN4
        Me.TBUTTON1.Name = "TBUTTON1"
        '
        'MAIN1
        '
        Me.MAIN1.BackColor = System.Drawing.Color.Pink
        Me.MAIN1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MAIN1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MENU1001, Me.ToolStripSeparator5, Me.MENU1005, Me.ToolStripSeparator4, Me.MENU1006, Me.ToolStripSeparator27, Me.MENU1007, Me.ToolStripSeparator26})
        Me.MAIN1.Name = "MAIN1"
        resources.ApplyResources(Me.MAIN1, "MAIN1")
        '
        'MENU1001
        '
        Me.MENU1001.BackColor = System.Drawing.Color.Pink
        Me.MENU1001.Name = "MENU1001"
        resources.ApplyResources(Me.MENU1001, "MENU1001")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator5.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'MENU1005
        '
        Me.MENU1005.BackColor = System.Drawing.Color.Pink
        Me.MENU1005.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MENU1005.Name = "MENU1005"
        resources.ApplyResources(Me.MENU1005, "MENU1005")
        '
        'ToolStripSeparator4
        '
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        Me.ToolStripSeparator4.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator4.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'MENU1006
        '
        Me.MENU1006.BackColor = System.Drawing.Color.Pink
        Me.MENU1006.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MENU1006.Name = "MENU1006"
        resources.ApplyResources(Me.MENU1006, "MENU1006")
        '
        'ToolStripSeparator27
        '
        resources.ApplyResources(Me.ToolStripSeparator27, "ToolStripSeparator27")
        Me.ToolStripSeparator27.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator27.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        '
        'MENU1007
        '
        Me.MENU1007.BackColor = System.Drawing.Color.Pink
        Me.MENU1007.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MENU1007.Name = "MENU1007"
        resources.ApplyResources(Me.MENU1007, "MENU1007")
        '
        'ToolStripSeparator26
        '
        resources.ApplyResources(Me.ToolStripSeparator26, "ToolStripSeparator26")
        Me.ToolStripSeparator26.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator26.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        '
        'MAIN2
        '
        Me.MAIN2.BackColor = System.Drawing.Color.Pink
        Me.MAIN2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MAIN2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MENU1008, Me.ToolStripSeparator12, Me.MENU1009, Me.ToolStripSeparator13})
        Me.MAIN2.Name = "MAIN2"
        resources.ApplyResources(Me.MAIN2, "MAIN2")
        '
        'MENU1008
        '
        resources.ApplyResources(Me.MENU1008, "MENU1008")
        Me.MENU1008.BackColor = System.Drawing.Color.Pink
        Me.MENU1008.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MENU1008.Name = "MENU1008"
        '
        'ToolStripSeparator12
        '
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        Me.ToolStripSeparator12.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator12.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'MENU1009
        '
        Me.MENU1009.BackColor = System.Drawing.Color.Pink
        Me.MENU1009.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MENU1009.Name = "MENU1009"
        resources.ApplyResources(Me.MENU1009, "MENU1009")
        '
        'ToolStripSeparator13
        '
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        Me.ToolStripSeparator13.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator13.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'MAIN3
        '
        Me.MAIN3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MENU1014, Me.ToolStripSeparator46, Me.MENU1015, Me.ToolStripSeparator47})
        Me.MAIN3.Name = "MAIN3"
        resources.ApplyResources(Me.MAIN3, "MAIN3")
        '
        'MENU1014
        '
        Me.MENU1014.BackColor = System.Drawing.Color.Pink
        Me.MENU1014.Name = "MENU1014"
        resources.ApplyResources(Me.MENU1014, "MENU1014")
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator46.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        resources.ApplyResources(Me.ToolStripSeparator46, "ToolStripSeparator46")
        '
        'MENU1015
        '
        Me.MENU1015.BackColor = System.Drawing.Color.Pink
        Me.MENU1015.Name = "MENU1015"
        resources.ApplyResources(Me.MENU1015, "MENU1015")
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.BackColor = System.Drawing.Color.Pink
        Me.ToolStripSeparator47.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        resources.ApplyResources(Me.ToolStripSeparator47, "ToolStripSeparator47")
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.BackColor = System.Drawing.Color.Pink
        Me.StatusStrip1.ContextMenuStrip = Me.MAIN4
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSL1, Me.TSL2, Me.TSL3, Me.TSL4, Me.TSL5, Me.TSL6})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        '
        'TSL1
        '
        Me.TSL1.ActiveLinkColor = System.Drawing.Color.Pink
        resources.ApplyResources(Me.TSL1, "TSL1")
        Me.TSL1.BackColor = System.Drawing.Color.Pink
        Me.TSL1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSL1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSL1.Name = "TSL1"
        '
        'TSL2
        '
        Me.TSL2.ActiveLinkColor = System.Drawing.Color.Pink
        resources.ApplyResources(Me.TSL2, "TSL2")
        Me.TSL2.BackColor = System.Drawing.Color.Pink
        Me.TSL2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSL2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSL2.Name = "TSL2"
        '
        'TSL3
        '
        Me.TSL3.ActiveLinkColor = System.Drawing.Color.Pink
        resources.ApplyResources(Me.TSL3, "TSL3")
        Me.TSL3.BackColor = System.Drawing.Color.Pink
        Me.TSL3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSL3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSL3.Name = "TSL3"
        '
        'TSL4
        '
        Me.TSL4.ActiveLinkColor = System.Drawing.Color.Pink
        resources.ApplyResources(Me.TSL4, "TSL4")
        Me.TSL4.BackColor = System.Drawing.Color.Pink
        Me.TSL4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSL4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSL4.Name = "TSL4"
        '
        'TSL5
        '
        Me.TSL5.ActiveLinkColor = System.Drawing.Color.Pink
        resources.ApplyResources(Me.TSL5, "TSL5")
        Me.TSL5.BackColor = System.Drawing.Color.Pink
        Me.TSL5.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSL5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSL5.Name = "TSL5"
        '
        'TSL6
        '
        Me.TSL6.ActiveLinkColor = System.Drawing.Color.Pink
        resources.ApplyResources(Me.TSL6, "TSL6")
        Me.TSL6.BackColor = System.Drawing.Color.Pink
        Me.TSL6.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSL6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSL6.Name = "TSL6"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackColor = System.Drawing.Color.Pink
        Me.ToolStrip1.ContextMenuStrip = Me.MAIN4
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBUTTON1, Me.TBUTTON2, Me.TBUTTON3, Me.TBUTTON4})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'TBUTTON2
        '
        resources.ApplyResources(Me.TBUTTON2, "TBUTTON2")
        Me.TBUTTON2.BackColor = System.Drawing.Color.Pink
        Me.TBUTTON2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TBUTTON2.Name = "TBUTTON2"
        '
        'TBUTTON3
        '
        resources.ApplyResources(Me.TBUTTON3, "TBUTTON3")
        Me.TBUTTON3.BackColor = System.Drawing.Color.Pink
        Me.TBUTTON3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TBUTTON3.Name = "TBUTTON3"
        '
        'TBUTTON4
        '
        resources.ApplyResources(Me.TBUTTON4, "TBUTTON4")
        Me.TBUTTON4.BackColor = System.Drawing.Color.Pink
        Me.TBUTTON4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TBUTTON4.Name = "TBUTTON4"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.ContextMenuStrip = Me.MAIN4
        resources.ApplyResources(Me.NotifyIcon1, "NotifyIcon1")
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 10000
        '
        'frmHouseMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.ContextMenuStrip = Me.MAIN4
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MAIN4.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MAIN1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MAIN2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents MENU1005 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MENU1007 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MENU1006 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MENU1008 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MENU1009 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TBUTTON2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBUTTON3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBUTTON4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBUTTON1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSL1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSL2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSL3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSL4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSL5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSL6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents MENU1001 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MAIN3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MENU1014 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MENU1015 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MAIN4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMAIN1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMENU1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMENU5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMENU6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMENU7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMAIN2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMENU8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMENU9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMAIN3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMENU14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMENU15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace

Namespace House
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHouseLogin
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TEXT1 = New System.Windows.Forms.TextBox
        Me.TEXT2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ENTERBUTTON = New System.Windows.Forms.Button
        Me.EXITBUTTON = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TEXT1
        '
        Me.TEXT1.ForeColor = System.Drawing.Color.Black
        Me.TEXT1.Location = New System.Drawing.Point(9, 12)
        Me.TEXT1.Name = "TEXT1"
        Me.TEXT1.Size = New System.Drawing.Size(295, 26)
        Me.TEXT1.TabIndex = 0
        Me.TEXT1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TEXT2
        '
        Me.TEXT2.ForeColor = System.Drawing.Color.Black
        Me.TEXT2.Location = New System.Drawing.Point(9, 44)
        Me.TEXT2.Name = "TEXT2"
        Me.TEXT2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TEXT2.Size = New System.Drawing.Size(295, 26)
        Me.TEXT2.TabIndex = 1
        Me.TEXT2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(310, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 19)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "اسم المستخدم"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(318, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 19)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "كلمة المرور"
        '
        'ENTERBUTTON
        '
        Me.ENTERBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.ENTERBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ENTERBUTTON.ForeColor = System.Drawing.Color.Black
        Me.ENTERBUTTON.Location = New System.Drawing.Point(232, 82)
        Me.ENTERBUTTON.Name = "ENTERBUTTON"
        Me.ENTERBUTTON.Size = New System.Drawing.Size(72, 32)
        Me.ENTERBUTTON.TabIndex = 2
        Me.ENTERBUTTON.Text = "دخول"
        Me.ENTERBUTTON.UseVisualStyleBackColor = False
        '
        'EXITBUTTON
        '
        Me.EXITBUTTON.BackColor = System.Drawing.Color.Transparent
        Me.EXITBUTTON.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EXITBUTTON.ForeColor = System.Drawing.Color.Black
        Me.EXITBUTTON.Location = New System.Drawing.Point(9, 82)
        Me.EXITBUTTON.Name = "EXITBUTTON"
        Me.EXITBUTTON.Size = New System.Drawing.Size(72, 32)
        Me.EXITBUTTON.TabIndex = 3
        Me.EXITBUTTON.Text = "خروج"
        Me.EXITBUTTON.UseVisualStyleBackColor = False
        '
        'frmHouseLogin
        '
        Me.AcceptButton = Me.ENTERBUTTON
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(434, 124)
        Me.Controls.Add(Me.EXITBUTTON)
        Me.Controls.Add(Me.ENTERBUTTON)
        Me.Controls.Add(Me.TEXT2)
        Me.Controls.Add(Me.TEXT1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmHouseLogin"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تسجيل دخول"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TEXT1 As System.Windows.Forms.TextBox
    Friend WithEvents TEXT2 As System.Windows.Forms.TextBox
    Friend WithEvents ENTERBUTTON As System.Windows.Forms.Button
    Friend WithEvents EXITBUTTON As System.Windows.Forms.Button
End Class
End Namespace

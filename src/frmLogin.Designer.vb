<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.panUser = New System.Windows.Forms.Panel()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.panPwd = New System.Windows.Forms.Panel()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.panLogin = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panUser.SuspendLayout()
        Me.panPwd.SuspendLayout()
        Me.SuspendLayout()
        '
        'picClose
        '
        Me.picClose.BackColor = System.Drawing.Color.Transparent
        Me.picClose.BackgroundImage = My.Resources.Resources.close3
        Me.picClose.Location = New System.Drawing.Point(346, 12)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(16, 16)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picClose.TabIndex = 15
        Me.picClose.TabStop = False
        '
        'panUser
        '
        Me.panUser.BackColor = System.Drawing.Color.Transparent
        Me.panUser.Controls.Add(Me.txtUser)
        Me.panUser.Location = New System.Drawing.Point(104, 163)
        Me.panUser.Name = "panUser"
        Me.panUser.Size = New System.Drawing.Size(166, 32)
        Me.panUser.TabIndex = 16
        '
        'txtUser
        '
        Me.txtUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUser.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtUser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtUser.Location = New System.Drawing.Point(48, 8)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(112, 19)
        Me.txtUser.TabIndex = 6
        '
        'panPwd
        '
        Me.panPwd.BackColor = System.Drawing.Color.Transparent
        Me.panPwd.Controls.Add(Me.txtPwd)
        Me.panPwd.Location = New System.Drawing.Point(104, 202)
        Me.panPwd.Name = "panPwd"
        Me.panPwd.Size = New System.Drawing.Size(166, 32)
        Me.panPwd.TabIndex = 17
        '
        'txtPwd
        '
        Me.txtPwd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPwd.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtPwd.Location = New System.Drawing.Point(48, 7)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(112, 19)
        Me.txtPwd.TabIndex = 7
        '
        'panLogin
        '
        Me.panLogin.BackColor = System.Drawing.Color.Transparent
        Me.panLogin.Location = New System.Drawing.Point(104, 257)
        Me.panLogin.Name = "panLogin"
        Me.panLogin.Size = New System.Drawing.Size(166, 32)
        Me.panLogin.TabIndex = 18
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CheckBox1.Font = New System.Drawing.Font("굴림", 3.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(105, 242)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(29, 9)
        Me.CheckBox1.TabIndex = 19
        Me.CheckBox1.Text = " "
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.login
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(374, 353)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.panLogin)
        Me.Controls.Add(Me.panPwd)
        Me.Controls.Add(Me.panUser)
        Me.Controls.Add(Me.picClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panUser.ResumeLayout(False)
        Me.panUser.PerformLayout()
        Me.panPwd.ResumeLayout(False)
        Me.panPwd.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents panUser As System.Windows.Forms.Panel
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents panPwd As System.Windows.Forms.Panel
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents panLogin As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class

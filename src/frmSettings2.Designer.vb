<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings2
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtSVRUsrPSW = New System.Windows.Forms.TextBox
        Me.txtSVRUserID = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.numtxtMsvrPort = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtMsvrAddr = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.grpBoxIMP = New System.Windows.Forms.GroupBox
        Me.rbtnEXPMan = New System.Windows.Forms.RadioButton
        Me.rbtnExpAuto = New System.Windows.Forms.RadioButton
        Me.numtxtINTV = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numtxtMsvrPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBoxIMP.SuspendLayout()
        CType(Me.numtxtINTV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 314)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(459, 42)
        Me.Panel1.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(322, 7)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(130, 30)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close without Save"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(187, 7)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(130, 30)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Close with Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSVRUsrPSW)
        Me.GroupBox2.Controls.Add(Me.txtSVRUserID)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(12, 113)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(437, 93)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Server Logon Information"
        '
        'txtSVRUsrPSW
        '
        Me.txtSVRUsrPSW.Location = New System.Drawing.Point(183, 57)
        Me.txtSVRUsrPSW.Name = "txtSVRUsrPSW"
        Me.txtSVRUsrPSW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSVRUsrPSW.Size = New System.Drawing.Size(238, 21)
        Me.txtSVRUsrPSW.TabIndex = 5
        '
        'txtSVRUserID
        '
        Me.txtSVRUserID.Location = New System.Drawing.Point(183, 29)
        Me.txtSVRUserID.Name = "txtSVRUserID"
        Me.txtSVRUserID.Size = New System.Drawing.Size(237, 21)
        Me.txtSVRUserID.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(15, 60)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 15)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Password"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(15, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 15)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "User Account"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.numtxtMsvrPort)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtMsvrAddr)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 91)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Server Information"
        '
        'numtxtMsvrPort
        '
        Me.numtxtMsvrPort.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numtxtMsvrPort.Location = New System.Drawing.Point(184, 50)
        Me.numtxtMsvrPort.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numtxtMsvrPort.Name = "numtxtMsvrPort"
        Me.numtxtMsvrPort.Size = New System.Drawing.Size(69, 21)
        Me.numtxtMsvrPort.TabIndex = 22
        Me.numtxtMsvrPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numtxtMsvrPort.Value = New Decimal(New Integer() {110, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(15, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 15)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Port Number"
        '
        'txtMsvrAddr
        '
        Me.txtMsvrAddr.Location = New System.Drawing.Point(183, 23)
        Me.txtMsvrAddr.Name = "txtMsvrAddr"
        Me.txtMsvrAddr.Size = New System.Drawing.Size(238, 21)
        Me.txtMsvrAddr.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(15, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(162, 15)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Receive Mail Server (POP3)"
        '
        'grpBoxIMP
        '
        Me.grpBoxIMP.Controls.Add(Me.rbtnEXPMan)
        Me.grpBoxIMP.Controls.Add(Me.rbtnExpAuto)
        Me.grpBoxIMP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBoxIMP.ForeColor = System.Drawing.Color.Blue
        Me.grpBoxIMP.Location = New System.Drawing.Point(12, 212)
        Me.grpBoxIMP.Name = "grpBoxIMP"
        Me.grpBoxIMP.Size = New System.Drawing.Size(437, 50)
        Me.grpBoxIMP.TabIndex = 22
        Me.grpBoxIMP.TabStop = False
        Me.grpBoxIMP.Text = "Import"
        Me.grpBoxIMP.Visible = False
        '
        'rbtnEXPMan
        '
        Me.rbtnEXPMan.AutoSize = True
        Me.rbtnEXPMan.ForeColor = System.Drawing.Color.Black
        Me.rbtnEXPMan.Location = New System.Drawing.Point(165, 18)
        Me.rbtnEXPMan.Name = "rbtnEXPMan"
        Me.rbtnEXPMan.Size = New System.Drawing.Size(66, 19)
        Me.rbtnEXPMan.TabIndex = 13
        Me.rbtnEXPMan.TabStop = True
        Me.rbtnEXPMan.Text = "Manual"
        Me.rbtnEXPMan.UseVisualStyleBackColor = True
        '
        'rbtnExpAuto
        '
        Me.rbtnExpAuto.AutoSize = True
        Me.rbtnExpAuto.ForeColor = System.Drawing.Color.Black
        Me.rbtnExpAuto.Location = New System.Drawing.Point(85, 18)
        Me.rbtnExpAuto.Name = "rbtnExpAuto"
        Me.rbtnExpAuto.Size = New System.Drawing.Size(51, 19)
        Me.rbtnExpAuto.TabIndex = 12
        Me.rbtnExpAuto.TabStop = True
        Me.rbtnExpAuto.Text = "Auto"
        Me.rbtnExpAuto.UseVisualStyleBackColor = True
        '
        'numtxtINTV
        '
        Me.numtxtINTV.Location = New System.Drawing.Point(196, 278)
        Me.numtxtINTV.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.numtxtINTV.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numtxtINTV.Name = "numtxtINTV"
        Me.numtxtINTV.Size = New System.Drawing.Size(69, 21)
        Me.numtxtINTV.TabIndex = 24
        Me.numtxtINTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numtxtINTV.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 281)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(172, 15)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Mail Check Interval (Minute) : "
        '
        'frmSettings2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(459, 356)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpBoxIMP)
        Me.Controls.Add(Me.numtxtINTV)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings2"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "[Setting of E-mail]"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numtxtMsvrPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBoxIMP.ResumeLayout(False)
        Me.grpBoxIMP.PerformLayout()
        CType(Me.numtxtINTV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSVRUsrPSW As System.Windows.Forms.TextBox
    Friend WithEvents txtSVRUserID As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents numtxtMsvrPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtMsvrAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents grpBoxIMP As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnEXPMan As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnExpAuto As System.Windows.Forms.RadioButton
    Friend WithEvents numtxtINTV As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class

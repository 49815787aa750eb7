<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption_ORCA_API
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtHost = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPort = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUser = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPasswd = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.optORCA = New System.Windows.Forms.RadioButton()
        Me.optWebORCA = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtP12FileName = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtP12Password = New GarrolioTextBox7.GarrolioTextBox7()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(210, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ホスト"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHost
        '
        Me.txtHost.BackColor = System.Drawing.Color.White
        Me.txtHost.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHost.Location = New System.Drawing.Point(230, 15)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHost.OutBackColor = System.Drawing.Color.White
        Me.txtHost.Size = New System.Drawing.Size(300, 22)
        Me.txtHost.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ポート"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPort
        '
        Me.txtPort.BackColor = System.Drawing.Color.White
        Me.txtPort.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPort.Location = New System.Drawing.Point(230, 49)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPort.OutBackColor = System.Drawing.Color.White
        Me.txtPort.Size = New System.Drawing.Size(80, 22)
        Me.txtPort.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(210, 19)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ユーザー"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUser
        '
        Me.txtUser.BackColor = System.Drawing.Color.White
        Me.txtUser.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtUser.Location = New System.Drawing.Point(230, 83)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtUser.OutBackColor = System.Drawing.Color.White
        Me.txtUser.Size = New System.Drawing.Size(200, 22)
        Me.txtUser.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(210, 19)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "パスワード"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPasswd
        '
        Me.txtPasswd.BackColor = System.Drawing.Color.White
        Me.txtPasswd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPasswd.Location = New System.Drawing.Point(230, 117)
        Me.txtPasswd.Name = "txtPasswd"
        Me.txtPasswd.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPasswd.OutBackColor = System.Drawing.Color.White
        Me.txtPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswd.Size = New System.Drawing.Size(200, 22)
        Me.txtPasswd.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(210, 19)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "接続先"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optORCA
        '
        Me.optORCA.AutoSize = True
        Me.optORCA.Location = New System.Drawing.Point(230, 152)
        Me.optORCA.Name = "optORCA"
        Me.optORCA.Size = New System.Drawing.Size(90, 19)
        Me.optORCA.TabIndex = 9
        Me.optORCA.TabStop = True
        Me.optORCA.Text = "ORCA"
        Me.optORCA.UseVisualStyleBackColor = True
        '
        'optWebORCA
        '
        Me.optWebORCA.AutoSize = True
        Me.optWebORCA.Location = New System.Drawing.Point(330, 152)
        Me.optWebORCA.Name = "optWebORCA"
        Me.optWebORCA.Size = New System.Drawing.Size(110, 19)
        Me.optWebORCA.TabIndex = 10
        Me.optWebORCA.TabStop = True
        Me.optWebORCA.Text = "WebORCA"
        Me.optWebORCA.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(210, 19)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "クライアント証明書ファイル"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtP12FileName
        '
        Me.txtP12FileName.BackColor = System.Drawing.Color.White
        Me.txtP12FileName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtP12FileName.Location = New System.Drawing.Point(230, 185)
        Me.txtP12FileName.Name = "txtP12FileName"
        Me.txtP12FileName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtP12FileName.OutBackColor = System.Drawing.Color.White
        Me.txtP12FileName.Size = New System.Drawing.Size(330, 22)
        Me.txtP12FileName.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(210, 19)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "証明書パスワード"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtP12Password
        '
        Me.txtP12Password.BackColor = System.Drawing.Color.White
        Me.txtP12Password.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtP12Password.Location = New System.Drawing.Point(230, 219)
        Me.txtP12Password.Name = "txtP12Password"
        Me.txtP12Password.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtP12Password.OutBackColor = System.Drawing.Color.White
        Me.txtP12Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtP12Password.Size = New System.Drawing.Size(200, 22)
        Me.txtP12Password.TabIndex = 14
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(340, 259)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(109, 40)
        Me.cmdOK.TabIndex = 15
        Me.cmdOK.Text = "OK(&O)"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(455, 259)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(109, 40)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Text = "キャンセル(&C)"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmOption_ORCA_API
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 314)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtP12Password)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtP12FileName)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.optWebORCA)
        Me.Controls.Add(Me.optORCA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPasswd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtHost)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption_ORCA_API"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ORCA接続情報"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHost As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPort As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUser As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPasswd As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents optORCA As System.Windows.Forms.RadioButton
    Friend WithEvents optWebORCA As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtP12FileName As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtP12Password As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class

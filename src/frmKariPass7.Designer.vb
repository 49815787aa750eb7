<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmKariPass7
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblProductID = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkMemberHP = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPass = New GarrolioTextBox7.GarrolioTextBox7()
        Me.cmdPass = New System.Windows.Forms.Button()
        Me.lblTrial = New System.Windows.Forms.Label()
        Me.cmdTrial = New System.Windows.Forms.Button()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblProductID
        '
        Me.lblProductID.Location = New System.Drawing.Point(12, 15)
        Me.lblProductID.Name = "lblProductID"
        Me.lblProductID.Size = New System.Drawing.Size(576, 19)
        Me.lblProductID.TabIndex = 0
        Me.lblProductID.Text = "製品コード："
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(576, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "登録ユーザーの方は次のページでパスワードを取得して下さい。"
        '
        'lnkMemberHP
        '
        Me.lnkMemberHP.Location = New System.Drawing.Point(12, 70)
        Me.lnkMemberHP.Name = "lnkMemberHP"
        Me.lnkMemberHP.Size = New System.Drawing.Size(576, 38)
        Me.lnkMemberHP.TabIndex = 2
        Me.lnkMemberHP.TabStop = True
        Me.lnkMemberHP.Text = "LinkLabel1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 19)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "パスワード"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPass
        '
        Me.txtPass.BackColor = System.Drawing.Color.White
        Me.txtPass.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPass.Location = New System.Drawing.Point(118, 117)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPass.OutBackColor = System.Drawing.Color.White
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.Size = New System.Drawing.Size(300, 22)
        Me.txtPass.TabIndex = 4
        '
        'cmdPass
        '
        Me.cmdPass.Location = New System.Drawing.Point(430, 110)
        Me.cmdPass.Name = "cmdPass"
        Me.cmdPass.Size = New System.Drawing.Size(158, 36)
        Me.cmdPass.TabIndex = 5
        Me.cmdPass.Text = "パスワード登録"
        Me.cmdPass.UseVisualStyleBackColor = True
        '
        'lblTrial
        '
        Me.lblTrial.Location = New System.Drawing.Point(12, 165)
        Me.lblTrial.Name = "lblTrial"
        Me.lblTrial.Size = New System.Drawing.Size(576, 19)
        Me.lblTrial.TabIndex = 6
        Me.lblTrial.Text = "試用期間："
        '
        'cmdTrial
        '
        Me.cmdTrial.Location = New System.Drawing.Point(362, 200)
        Me.cmdTrial.Name = "cmdTrial"
        Me.cmdTrial.Size = New System.Drawing.Size(109, 41)
        Me.cmdTrial.TabIndex = 7
        Me.cmdTrial.Text = "試用する"
        Me.cmdTrial.UseVisualStyleBackColor = True
        '
        'cmdEnd
        '
        Me.cmdEnd.Location = New System.Drawing.Point(479, 200)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(109, 41)
        Me.cmdEnd.TabIndex = 8
        Me.cmdEnd.Text = "終了"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'frmKariPass7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 253)
        Me.Controls.Add(Me.cmdEnd)
        Me.Controls.Add(Me.cmdTrial)
        Me.Controls.Add(Me.lblTrial)
        Me.Controls.Add(Me.cmdPass)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lnkMemberHP)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblProductID)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKariPass7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "体験用パスワード"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProductID As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkMemberHP As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPass As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents cmdPass As System.Windows.Forms.Button
    Friend WithEvents lblTrial As System.Windows.Forms.Label
    Friend WithEvents cmdTrial As System.Windows.Forms.Button
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
End Class

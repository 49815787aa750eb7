<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintFormat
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtData36 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtData35 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtData34 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtData33 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtData32 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtData31 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtData30 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtData29 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtData28 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtData27 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtData26 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtData25 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtData24 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtData23 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtData22 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtData21 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtData20 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtData19 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtData18 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtData17 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtData16 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtData15 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtData14 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtData13 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtData12 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtData11 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtData10 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtData09 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtData08 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtData07 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtData06 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtData05 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtData04 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtData03 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtData02 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtData01 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.txtData40 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtData39 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtData38 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtData37 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtData44 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtData43 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtData42 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtData41 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtData44)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.txtData43)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.txtData42)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.txtData41)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.txtData40)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.txtData39)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.txtData38)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.txtData37)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.txtData36)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.txtData35)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.txtData34)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.txtData33)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.txtData32)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtData31)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtData30)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.txtData29)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.txtData28)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.txtData27)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.txtData26)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txtData25)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.txtData24)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtData23)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtData22)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtData21)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtData20)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtData19)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtData18)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtData17)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtData16)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtData15)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtData14)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtData13)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtData12)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtData11)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtData10)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtData09)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtData08)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtData07)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtData06)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtData05)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtData04)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtData03)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtData02)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtData01)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(914, 367)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "印字説設定"
        '
        'txtData36
        '
        Me.txtData36.BackColor = System.Drawing.Color.White
        Me.txtData36.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData36.Location = New System.Drawing.Point(802, 245)
        Me.txtData36.Name = "txtData36"
        Me.txtData36.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData36.OutBackColor = System.Drawing.Color.White
        Me.txtData36.Size = New System.Drawing.Size(69, 22)
        Me.txtData36.TabIndex = 79
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(679, 248)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(117, 19)
        Me.Label33.TabIndex = 78
        Me.Label33.Text = "保険外名称5"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData35
        '
        Me.txtData35.BackColor = System.Drawing.Color.White
        Me.txtData35.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData35.Location = New System.Drawing.Point(569, 245)
        Me.txtData35.Name = "txtData35"
        Me.txtData35.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData35.OutBackColor = System.Drawing.Color.White
        Me.txtData35.Size = New System.Drawing.Size(69, 22)
        Me.txtData35.TabIndex = 77
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(446, 248)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(117, 19)
        Me.Label34.TabIndex = 76
        Me.Label34.Text = "保険外名称4"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData34
        '
        Me.txtData34.BackColor = System.Drawing.Color.White
        Me.txtData34.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData34.Location = New System.Drawing.Point(347, 247)
        Me.txtData34.Name = "txtData34"
        Me.txtData34.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData34.OutBackColor = System.Drawing.Color.White
        Me.txtData34.Size = New System.Drawing.Size(69, 22)
        Me.txtData34.TabIndex = 75
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(224, 250)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(117, 19)
        Me.Label35.TabIndex = 74
        Me.Label35.Text = "保険外名称3"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData33
        '
        Me.txtData33.BackColor = System.Drawing.Color.White
        Me.txtData33.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData33.Location = New System.Drawing.Point(134, 245)
        Me.txtData33.Name = "txtData33"
        Me.txtData33.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData33.OutBackColor = System.Drawing.Color.White
        Me.txtData33.Size = New System.Drawing.Size(69, 22)
        Me.txtData33.TabIndex = 73
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(11, 248)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(117, 19)
        Me.Label36.TabIndex = 72
        Me.Label36.Text = "保険外名称2"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData32
        '
        Me.txtData32.BackColor = System.Drawing.Color.White
        Me.txtData32.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData32.Location = New System.Drawing.Point(802, 217)
        Me.txtData32.Name = "txtData32"
        Me.txtData32.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData32.OutBackColor = System.Drawing.Color.White
        Me.txtData32.Size = New System.Drawing.Size(69, 22)
        Me.txtData32.TabIndex = 71
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(679, 220)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(117, 19)
        Me.Label29.TabIndex = 70
        Me.Label29.Text = "保険外名称1"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData31
        '
        Me.txtData31.BackColor = System.Drawing.Color.White
        Me.txtData31.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData31.Location = New System.Drawing.Point(569, 217)
        Me.txtData31.Name = "txtData31"
        Me.txtData31.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData31.OutBackColor = System.Drawing.Color.White
        Me.txtData31.Size = New System.Drawing.Size(69, 22)
        Me.txtData31.TabIndex = 69
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(446, 220)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(117, 19)
        Me.Label30.TabIndex = 68
        Me.Label30.Text = "消費税"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData30
        '
        Me.txtData30.BackColor = System.Drawing.Color.White
        Me.txtData30.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData30.Location = New System.Drawing.Point(347, 219)
        Me.txtData30.Name = "txtData30"
        Me.txtData30.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData30.OutBackColor = System.Drawing.Color.White
        Me.txtData30.Size = New System.Drawing.Size(69, 22)
        Me.txtData30.TabIndex = 67
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(224, 222)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(117, 19)
        Me.Label31.TabIndex = 66
        Me.Label31.Text = "今回請求額"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData29
        '
        Me.txtData29.BackColor = System.Drawing.Color.White
        Me.txtData29.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData29.Location = New System.Drawing.Point(134, 217)
        Me.txtData29.Name = "txtData29"
        Me.txtData29.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData29.OutBackColor = System.Drawing.Color.White
        Me.txtData29.Size = New System.Drawing.Size(69, 22)
        Me.txtData29.TabIndex = 65
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(11, 220)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(117, 19)
        Me.Label32.TabIndex = 64
        Me.Label32.Text = "調整金"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData28
        '
        Me.txtData28.BackColor = System.Drawing.Color.White
        Me.txtData28.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData28.Location = New System.Drawing.Point(802, 189)
        Me.txtData28.Name = "txtData28"
        Me.txtData28.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData28.OutBackColor = System.Drawing.Color.White
        Me.txtData28.Size = New System.Drawing.Size(69, 22)
        Me.txtData28.TabIndex = 63
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(679, 192)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(117, 19)
        Me.Label25.TabIndex = 62
        Me.Label25.Text = "公費一部負担"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData27
        '
        Me.txtData27.BackColor = System.Drawing.Color.White
        Me.txtData27.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData27.Location = New System.Drawing.Point(569, 189)
        Me.txtData27.Name = "txtData27"
        Me.txtData27.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData27.OutBackColor = System.Drawing.Color.White
        Me.txtData27.Size = New System.Drawing.Size(69, 22)
        Me.txtData27.TabIndex = 61
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(446, 192)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(117, 19)
        Me.Label26.TabIndex = 60
        Me.Label26.Text = "自費計"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData26
        '
        Me.txtData26.BackColor = System.Drawing.Color.White
        Me.txtData26.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData26.Location = New System.Drawing.Point(347, 191)
        Me.txtData26.Name = "txtData26"
        Me.txtData26.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData26.OutBackColor = System.Drawing.Color.White
        Me.txtData26.Size = New System.Drawing.Size(69, 22)
        Me.txtData26.TabIndex = 59
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(224, 194)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(117, 19)
        Me.Label27.TabIndex = 58
        Me.Label27.Text = "保険負担金計"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData25
        '
        Me.txtData25.BackColor = System.Drawing.Color.White
        Me.txtData25.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData25.Location = New System.Drawing.Point(134, 189)
        Me.txtData25.Name = "txtData25"
        Me.txtData25.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData25.OutBackColor = System.Drawing.Color.White
        Me.txtData25.Size = New System.Drawing.Size(69, 22)
        Me.txtData25.TabIndex = 57
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(11, 192)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(117, 19)
        Me.Label28.TabIndex = 56
        Me.Label28.Text = "診療日⑧開始"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData24
        '
        Me.txtData24.BackColor = System.Drawing.Color.White
        Me.txtData24.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData24.Location = New System.Drawing.Point(802, 161)
        Me.txtData24.Name = "txtData24"
        Me.txtData24.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData24.OutBackColor = System.Drawing.Color.White
        Me.txtData24.Size = New System.Drawing.Size(69, 22)
        Me.txtData24.TabIndex = 55
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(679, 164)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(117, 19)
        Me.Label21.TabIndex = 54
        Me.Label21.Text = "診療日⓻開始"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData23
        '
        Me.txtData23.BackColor = System.Drawing.Color.White
        Me.txtData23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData23.Location = New System.Drawing.Point(569, 161)
        Me.txtData23.Name = "txtData23"
        Me.txtData23.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData23.OutBackColor = System.Drawing.Color.White
        Me.txtData23.Size = New System.Drawing.Size(69, 22)
        Me.txtData23.TabIndex = 53
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(446, 164)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(117, 19)
        Me.Label22.TabIndex = 52
        Me.Label22.Text = "診療日⑥開始"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData22
        '
        Me.txtData22.BackColor = System.Drawing.Color.White
        Me.txtData22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData22.Location = New System.Drawing.Point(347, 163)
        Me.txtData22.Name = "txtData22"
        Me.txtData22.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData22.OutBackColor = System.Drawing.Color.White
        Me.txtData22.Size = New System.Drawing.Size(69, 22)
        Me.txtData22.TabIndex = 51
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(224, 166)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(117, 19)
        Me.Label23.TabIndex = 50
        Me.Label23.Text = "診療日⑤開始"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData21
        '
        Me.txtData21.BackColor = System.Drawing.Color.White
        Me.txtData21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData21.Location = New System.Drawing.Point(134, 161)
        Me.txtData21.Name = "txtData21"
        Me.txtData21.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData21.OutBackColor = System.Drawing.Color.White
        Me.txtData21.Size = New System.Drawing.Size(69, 22)
        Me.txtData21.TabIndex = 49
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(11, 164)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(117, 19)
        Me.Label24.TabIndex = 48
        Me.Label24.Text = "診療日④開始"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData20
        '
        Me.txtData20.BackColor = System.Drawing.Color.White
        Me.txtData20.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData20.Location = New System.Drawing.Point(802, 133)
        Me.txtData20.Name = "txtData20"
        Me.txtData20.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData20.OutBackColor = System.Drawing.Color.White
        Me.txtData20.Size = New System.Drawing.Size(69, 22)
        Me.txtData20.TabIndex = 47
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(679, 136)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(117, 19)
        Me.Label20.TabIndex = 46
        Me.Label20.Text = "診療日③開始"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData19
        '
        Me.txtData19.BackColor = System.Drawing.Color.White
        Me.txtData19.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData19.Location = New System.Drawing.Point(569, 133)
        Me.txtData19.Name = "txtData19"
        Me.txtData19.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData19.OutBackColor = System.Drawing.Color.White
        Me.txtData19.Size = New System.Drawing.Size(69, 22)
        Me.txtData19.TabIndex = 45
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(446, 136)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(117, 19)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "診療日②開始"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData18
        '
        Me.txtData18.BackColor = System.Drawing.Color.White
        Me.txtData18.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData18.Location = New System.Drawing.Point(347, 135)
        Me.txtData18.Name = "txtData18"
        Me.txtData18.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData18.OutBackColor = System.Drawing.Color.White
        Me.txtData18.Size = New System.Drawing.Size(69, 22)
        Me.txtData18.TabIndex = 43
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(224, 138)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(117, 19)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "診療日①開始"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData17
        '
        Me.txtData17.BackColor = System.Drawing.Color.White
        Me.txtData17.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData17.Location = New System.Drawing.Point(134, 133)
        Me.txtData17.Name = "txtData17"
        Me.txtData17.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData17.OutBackColor = System.Drawing.Color.White
        Me.txtData17.Size = New System.Drawing.Size(69, 22)
        Me.txtData17.TabIndex = 41
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(11, 136)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(117, 19)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "ご案内文書"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData16
        '
        Me.txtData16.BackColor = System.Drawing.Color.White
        Me.txtData16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData16.Location = New System.Drawing.Point(802, 105)
        Me.txtData16.Name = "txtData16"
        Me.txtData16.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData16.OutBackColor = System.Drawing.Color.White
        Me.txtData16.Size = New System.Drawing.Size(69, 22)
        Me.txtData16.TabIndex = 39
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(679, 108)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(117, 19)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "振込案内"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData15
        '
        Me.txtData15.BackColor = System.Drawing.Color.White
        Me.txtData15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData15.Location = New System.Drawing.Point(569, 105)
        Me.txtData15.Name = "txtData15"
        Me.txtData15.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData15.OutBackColor = System.Drawing.Color.White
        Me.txtData15.Size = New System.Drawing.Size(69, 22)
        Me.txtData15.TabIndex = 37
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(446, 108)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(117, 19)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "口座情報"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData14
        '
        Me.txtData14.BackColor = System.Drawing.Color.White
        Me.txtData14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData14.Location = New System.Drawing.Point(347, 105)
        Me.txtData14.Name = "txtData14"
        Me.txtData14.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData14.OutBackColor = System.Drawing.Color.White
        Me.txtData14.Size = New System.Drawing.Size(69, 22)
        Me.txtData14.TabIndex = 35
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(224, 108)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 19)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "保険種別"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData13
        '
        Me.txtData13.BackColor = System.Drawing.Color.White
        Me.txtData13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData13.Location = New System.Drawing.Point(134, 105)
        Me.txtData13.Name = "txtData13"
        Me.txtData13.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData13.OutBackColor = System.Drawing.Color.White
        Me.txtData13.Size = New System.Drawing.Size(69, 22)
        Me.txtData13.TabIndex = 33
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(11, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(117, 19)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "請求額"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData12
        '
        Me.txtData12.BackColor = System.Drawing.Color.White
        Me.txtData12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData12.Location = New System.Drawing.Point(802, 77)
        Me.txtData12.Name = "txtData12"
        Me.txtData12.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData12.OutBackColor = System.Drawing.Color.White
        Me.txtData12.Size = New System.Drawing.Size(69, 22)
        Me.txtData12.TabIndex = 31
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(679, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(117, 19)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "請求期間"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData11
        '
        Me.txtData11.BackColor = System.Drawing.Color.White
        Me.txtData11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData11.Location = New System.Drawing.Point(569, 77)
        Me.txtData11.Name = "txtData11"
        Me.txtData11.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData11.OutBackColor = System.Drawing.Color.White
        Me.txtData11.Size = New System.Drawing.Size(69, 22)
        Me.txtData11.TabIndex = 29
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(446, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 19)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "ご利用者名"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData10
        '
        Me.txtData10.BackColor = System.Drawing.Color.White
        Me.txtData10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData10.Location = New System.Drawing.Point(347, 77)
        Me.txtData10.Name = "txtData10"
        Me.txtData10.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData10.OutBackColor = System.Drawing.Color.White
        Me.txtData10.Size = New System.Drawing.Size(69, 22)
        Me.txtData10.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(224, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(117, 19)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "帳票タイトル"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData09
        '
        Me.txtData09.BackColor = System.Drawing.Color.White
        Me.txtData09.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData09.Location = New System.Drawing.Point(134, 77)
        Me.txtData09.Name = "txtData09"
        Me.txtData09.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData09.OutBackColor = System.Drawing.Color.White
        Me.txtData09.Size = New System.Drawing.Size(69, 22)
        Me.txtData09.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(11, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 19)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "送付先名"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData08
        '
        Me.txtData08.BackColor = System.Drawing.Color.White
        Me.txtData08.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData08.Location = New System.Drawing.Point(802, 49)
        Me.txtData08.Name = "txtData08"
        Me.txtData08.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData08.OutBackColor = System.Drawing.Color.White
        Me.txtData08.Size = New System.Drawing.Size(69, 22)
        Me.txtData08.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(679, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 19)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "送付先住所"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData07
        '
        Me.txtData07.BackColor = System.Drawing.Color.White
        Me.txtData07.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData07.Location = New System.Drawing.Point(569, 51)
        Me.txtData07.Name = "txtData07"
        Me.txtData07.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData07.OutBackColor = System.Drawing.Color.White
        Me.txtData07.Size = New System.Drawing.Size(69, 22)
        Me.txtData07.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(446, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 19)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "送付先郵便番号"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData06
        '
        Me.txtData06.BackColor = System.Drawing.Color.White
        Me.txtData06.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData06.Location = New System.Drawing.Point(347, 49)
        Me.txtData06.Name = "txtData06"
        Me.txtData06.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData06.OutBackColor = System.Drawing.Color.White
        Me.txtData06.Size = New System.Drawing.Size(69, 22)
        Me.txtData06.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(224, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 19)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "自院電話番号"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData05
        '
        Me.txtData05.BackColor = System.Drawing.Color.White
        Me.txtData05.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData05.Location = New System.Drawing.Point(134, 49)
        Me.txtData05.Name = "txtData05"
        Me.txtData05.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData05.OutBackColor = System.Drawing.Color.White
        Me.txtData05.Size = New System.Drawing.Size(69, 22)
        Me.txtData05.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(11, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 19)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "自院名称"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData04
        '
        Me.txtData04.BackColor = System.Drawing.Color.White
        Me.txtData04.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData04.Location = New System.Drawing.Point(802, 21)
        Me.txtData04.Name = "txtData04"
        Me.txtData04.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData04.OutBackColor = System.Drawing.Color.White
        Me.txtData04.Size = New System.Drawing.Size(69, 22)
        Me.txtData04.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(679, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 19)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "自院住所"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData03
        '
        Me.txtData03.BackColor = System.Drawing.Color.White
        Me.txtData03.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData03.Location = New System.Drawing.Point(569, 21)
        Me.txtData03.Name = "txtData03"
        Me.txtData03.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData03.OutBackColor = System.Drawing.Color.White
        Me.txtData03.Size = New System.Drawing.Size(69, 22)
        Me.txtData03.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(446, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 19)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "自院郵便番号"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData02
        '
        Me.txtData02.BackColor = System.Drawing.Color.White
        Me.txtData02.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData02.Location = New System.Drawing.Point(347, 23)
        Me.txtData02.Name = "txtData02"
        Me.txtData02.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData02.OutBackColor = System.Drawing.Color.White
        Me.txtData02.Size = New System.Drawing.Size(69, 22)
        Me.txtData02.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(224, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 19)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "発行日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData01
        '
        Me.txtData01.BackColor = System.Drawing.Color.White
        Me.txtData01.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData01.Location = New System.Drawing.Point(134, 21)
        Me.txtData01.Name = "txtData01"
        Me.txtData01.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData01.OutBackColor = System.Drawing.Color.White
        Me.txtData01.Size = New System.Drawing.Size(69, 22)
        Me.txtData01.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 19)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "欄外患者番号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(938, 17)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(109, 51)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "保存(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(938, 104)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(109, 51)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdNew
        '
        Me.cmdNew.Location = New System.Drawing.Point(938, 228)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(109, 51)
        Me.cmdNew.TabIndex = 3
        Me.cmdNew.Text = "初期化(&N)"
        Me.cmdNew.UseVisualStyleBackColor = True
        '
        'txtData40
        '
        Me.txtData40.BackColor = System.Drawing.Color.White
        Me.txtData40.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData40.Location = New System.Drawing.Point(802, 273)
        Me.txtData40.Name = "txtData40"
        Me.txtData40.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData40.OutBackColor = System.Drawing.Color.White
        Me.txtData40.Size = New System.Drawing.Size(69, 22)
        Me.txtData40.TabIndex = 87
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(679, 276)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(117, 19)
        Me.Label37.TabIndex = 86
        Me.Label37.Text = "保険外名称9"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData39
        '
        Me.txtData39.BackColor = System.Drawing.Color.White
        Me.txtData39.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData39.Location = New System.Drawing.Point(569, 273)
        Me.txtData39.Name = "txtData39"
        Me.txtData39.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData39.OutBackColor = System.Drawing.Color.White
        Me.txtData39.Size = New System.Drawing.Size(69, 22)
        Me.txtData39.TabIndex = 85
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(446, 276)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(117, 19)
        Me.Label38.TabIndex = 84
        Me.Label38.Text = "保険外名称8"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData38
        '
        Me.txtData38.BackColor = System.Drawing.Color.White
        Me.txtData38.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData38.Location = New System.Drawing.Point(347, 275)
        Me.txtData38.Name = "txtData38"
        Me.txtData38.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData38.OutBackColor = System.Drawing.Color.White
        Me.txtData38.Size = New System.Drawing.Size(69, 22)
        Me.txtData38.TabIndex = 83
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(224, 278)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(117, 19)
        Me.Label39.TabIndex = 82
        Me.Label39.Text = "保険外名称7"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData37
        '
        Me.txtData37.BackColor = System.Drawing.Color.White
        Me.txtData37.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData37.Location = New System.Drawing.Point(134, 273)
        Me.txtData37.Name = "txtData37"
        Me.txtData37.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData37.OutBackColor = System.Drawing.Color.White
        Me.txtData37.Size = New System.Drawing.Size(69, 22)
        Me.txtData37.TabIndex = 81
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(11, 276)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(117, 19)
        Me.Label40.TabIndex = 80
        Me.Label40.Text = "保険外名称6"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData44
        '
        Me.txtData44.BackColor = System.Drawing.Color.White
        Me.txtData44.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData44.Location = New System.Drawing.Point(802, 301)
        Me.txtData44.Name = "txtData44"
        Me.txtData44.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData44.OutBackColor = System.Drawing.Color.White
        Me.txtData44.Size = New System.Drawing.Size(69, 22)
        Me.txtData44.TabIndex = 95
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(679, 304)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(117, 19)
        Me.Label41.TabIndex = 94
        Me.Label41.Text = "予備3"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData43
        '
        Me.txtData43.BackColor = System.Drawing.Color.White
        Me.txtData43.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData43.Location = New System.Drawing.Point(569, 301)
        Me.txtData43.Name = "txtData43"
        Me.txtData43.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData43.OutBackColor = System.Drawing.Color.White
        Me.txtData43.Size = New System.Drawing.Size(69, 22)
        Me.txtData43.TabIndex = 93
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(446, 304)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(117, 19)
        Me.Label42.TabIndex = 92
        Me.Label42.Text = "予備2"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData42
        '
        Me.txtData42.BackColor = System.Drawing.Color.White
        Me.txtData42.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData42.Location = New System.Drawing.Point(347, 303)
        Me.txtData42.Name = "txtData42"
        Me.txtData42.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData42.OutBackColor = System.Drawing.Color.White
        Me.txtData42.Size = New System.Drawing.Size(69, 22)
        Me.txtData42.TabIndex = 91
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(224, 306)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(117, 19)
        Me.Label43.TabIndex = 90
        Me.Label43.Text = "予備1"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData41
        '
        Me.txtData41.BackColor = System.Drawing.Color.White
        Me.txtData41.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtData41.Location = New System.Drawing.Point(134, 301)
        Me.txtData41.Name = "txtData41"
        Me.txtData41.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtData41.OutBackColor = System.Drawing.Color.White
        Me.txtData41.Size = New System.Drawing.Size(69, 22)
        Me.txtData41.TabIndex = 89
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(11, 304)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(117, 19)
        Me.Label44.TabIndex = 88
        Me.Label44.Text = "保険外名称10"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmPrintFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1063, 402)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintFormat"
        Me.Text = "印字位置設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtData04 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtData03 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtData02 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtData01 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtData20 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtData19 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtData18 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtData17 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtData16 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtData15 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtData14 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtData13 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtData12 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtData11 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtData10 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtData09 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtData08 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtData07 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtData06 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtData05 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtData36 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtData35 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtData34 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtData33 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtData32 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtData31 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtData30 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtData29 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtData28 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtData27 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtData26 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtData25 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtData24 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtData23 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtData22 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtData21 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents txtData44 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtData43 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtData42 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtData41 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtData40 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtData39 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtData38 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtData37 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label40 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOption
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtJihi01 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtJihi02 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtJihi03 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtJihi04 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtJihi05 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtJihi06 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtJihi07 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtJihi08 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtJihi09 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtJihi10 = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtHospZip = New GarrolioTextBox7.GarrolioTextBox7()
        Me.cmdGetHospital = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtHospAdd = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtHospName = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtHospTel = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNyukinKubun = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTitle = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtKozaInfo = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFurikaeAnnai = New GarrolioTextBox7.GarrolioTextBox7()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPrinterName = New GarrolioTextBox7.GarrolioTextBox7()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtJihi10)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtJihi09)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtJihi08)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtJihi07)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtJihi06)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtJihi05)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtJihi04)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtJihi03)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtJihi02)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtJihi01)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 330)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "自費名称"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtHospTel)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtHospName)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtHospAdd)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cmdGetHospital)
        Me.GroupBox2.Controls.Add(Me.txtHospZip)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(324, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(560, 156)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "医療機関"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtPrinterName)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtFurikaeAnnai)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txtKozaInfo)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtTitle)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtNyukinKubun)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Location = New System.Drawing.Point(324, 176)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(560, 256)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "請求書"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "自費名称1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJihi01
        '
        Me.txtJihi01.BackColor = System.Drawing.Color.White
        Me.txtJihi01.Location = New System.Drawing.Point(114, 24)
        Me.txtJihi01.Name = "txtJihi01"
        Me.txtJihi01.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJihi01.OutBackColor = System.Drawing.Color.White
        Me.txtJihi01.Size = New System.Drawing.Size(170, 22)
        Me.txtJihi01.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "自費名称2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJihi02
        '
        Me.txtJihi02.BackColor = System.Drawing.Color.White
        Me.txtJihi02.Location = New System.Drawing.Point(114, 54)
        Me.txtJihi02.Name = "txtJihi02"
        Me.txtJihi02.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJihi02.OutBackColor = System.Drawing.Color.White
        Me.txtJihi02.Size = New System.Drawing.Size(170, 22)
        Me.txtJihi02.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 19)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "自費名称3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJihi03
        '
        Me.txtJihi03.BackColor = System.Drawing.Color.White
        Me.txtJihi03.Location = New System.Drawing.Point(114, 84)
        Me.txtJihi03.Name = "txtJihi03"
        Me.txtJihi03.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJihi03.OutBackColor = System.Drawing.Color.White
        Me.txtJihi03.Size = New System.Drawing.Size(170, 22)
        Me.txtJihi03.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 19)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "自費名称4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJihi04
        '
        Me.txtJihi04.BackColor = System.Drawing.Color.White
        Me.txtJihi04.Location = New System.Drawing.Point(114, 114)
        Me.txtJihi04.Name = "txtJihi04"
        Me.txtJihi04.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJihi04.OutBackColor = System.Drawing.Color.White
        Me.txtJihi04.Size = New System.Drawing.Size(170, 22)
        Me.txtJihi04.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 19)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "自費名称5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJihi05
        '
        Me.txtJihi05.BackColor = System.Drawing.Color.White
        Me.txtJihi05.Location = New System.Drawing.Point(114, 144)
        Me.txtJihi05.Name = "txtJihi05"
        Me.txtJihi05.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJihi05.OutBackColor = System.Drawing.Color.White
        Me.txtJihi05.Size = New System.Drawing.Size(170, 22)
        Me.txtJihi05.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 177)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 19)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "自費名称6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJihi06
        '
        Me.txtJihi06.BackColor = System.Drawing.Color.White
        Me.txtJihi06.Location = New System.Drawing.Point(114, 174)
        Me.txtJihi06.Name = "txtJihi06"
        Me.txtJihi06.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJihi06.OutBackColor = System.Drawing.Color.White
        Me.txtJihi06.Size = New System.Drawing.Size(170, 22)
        Me.txtJihi06.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 207)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 19)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "自費名称7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJihi07
        '
        Me.txtJihi07.BackColor = System.Drawing.Color.White
        Me.txtJihi07.Location = New System.Drawing.Point(114, 204)
        Me.txtJihi07.Name = "txtJihi07"
        Me.txtJihi07.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJihi07.OutBackColor = System.Drawing.Color.White
        Me.txtJihi07.Size = New System.Drawing.Size(170, 22)
        Me.txtJihi07.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 237)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 19)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "自費名称8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJihi08
        '
        Me.txtJihi08.BackColor = System.Drawing.Color.White
        Me.txtJihi08.Location = New System.Drawing.Point(114, 234)
        Me.txtJihi08.Name = "txtJihi08"
        Me.txtJihi08.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJihi08.OutBackColor = System.Drawing.Color.White
        Me.txtJihi08.Size = New System.Drawing.Size(170, 22)
        Me.txtJihi08.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 267)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 19)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "自費名称9"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJihi09
        '
        Me.txtJihi09.BackColor = System.Drawing.Color.White
        Me.txtJihi09.Location = New System.Drawing.Point(114, 264)
        Me.txtJihi09.Name = "txtJihi09"
        Me.txtJihi09.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJihi09.OutBackColor = System.Drawing.Color.White
        Me.txtJihi09.Size = New System.Drawing.Size(170, 22)
        Me.txtJihi09.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 297)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 19)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "自費名称10"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtJihi10
        '
        Me.txtJihi10.BackColor = System.Drawing.Color.White
        Me.txtJihi10.Location = New System.Drawing.Point(114, 294)
        Me.txtJihi10.Name = "txtJihi10"
        Me.txtJihi10.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtJihi10.OutBackColor = System.Drawing.Color.White
        Me.txtJihi10.Size = New System.Drawing.Size(170, 22)
        Me.txtJihi10.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 19)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "郵便番号"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHospZip
        '
        Me.txtHospZip.BackColor = System.Drawing.Color.White
        Me.txtHospZip.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHospZip.Location = New System.Drawing.Point(114, 24)
        Me.txtHospZip.Name = "txtHospZip"
        Me.txtHospZip.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHospZip.OutBackColor = System.Drawing.Color.White
        Me.txtHospZip.Size = New System.Drawing.Size(110, 22)
        Me.txtHospZip.TabIndex = 1
        '
        'cmdGetHospital
        '
        Me.cmdGetHospital.Location = New System.Drawing.Point(404, 18)
        Me.cmdGetHospital.Name = "cmdGetHospital"
        Me.cmdGetHospital.Size = New System.Drawing.Size(140, 32)
        Me.cmdGetHospital.TabIndex = 2
        Me.cmdGetHospital.Text = "ORCAから取得"
        Me.cmdGetHospital.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 59)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 19)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "住所"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHospAdd
        '
        Me.txtHospAdd.BackColor = System.Drawing.Color.White
        Me.txtHospAdd.Location = New System.Drawing.Point(114, 56)
        Me.txtHospAdd.Name = "txtHospAdd"
        Me.txtHospAdd.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHospAdd.OutBackColor = System.Drawing.Color.White
        Me.txtHospAdd.Size = New System.Drawing.Size(430, 22)
        Me.txtHospAdd.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 91)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 19)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "名称"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHospName
        '
        Me.txtHospName.BackColor = System.Drawing.Color.White
        Me.txtHospName.Location = New System.Drawing.Point(114, 88)
        Me.txtHospName.Name = "txtHospName"
        Me.txtHospName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHospName.OutBackColor = System.Drawing.Color.White
        Me.txtHospName.Size = New System.Drawing.Size(430, 22)
        Me.txtHospName.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 123)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 19)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "電話番号"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHospTel
        '
        Me.txtHospTel.BackColor = System.Drawing.Color.White
        Me.txtHospTel.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHospTel.Location = New System.Drawing.Point(114, 120)
        Me.txtHospTel.Name = "txtHospTel"
        Me.txtHospTel.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHospTel.OutBackColor = System.Drawing.Color.White
        Me.txtHospTel.Size = New System.Drawing.Size(160, 22)
        Me.txtHospTel.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 19)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "入金区分"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNyukinKubun
        '
        Me.txtNyukinKubun.BackColor = System.Drawing.Color.White
        Me.txtNyukinKubun.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtNyukinKubun.Location = New System.Drawing.Point(114, 24)
        Me.txtNyukinKubun.Name = "txtNyukinKubun"
        Me.txtNyukinKubun.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtNyukinKubun.OutBackColor = System.Drawing.Color.White
        Me.txtNyukinKubun.Size = New System.Drawing.Size(60, 22)
        Me.txtNyukinKubun.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 19)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "タイトル"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTitle
        '
        Me.txtTitle.BackColor = System.Drawing.Color.White
        Me.txtTitle.Location = New System.Drawing.Point(114, 56)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtTitle.OutBackColor = System.Drawing.Color.White
        Me.txtTitle.Size = New System.Drawing.Size(430, 22)
        Me.txtTitle.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 19)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "口座情報"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKozaInfo
        '
        Me.txtKozaInfo.BackColor = System.Drawing.Color.White
        Me.txtKozaInfo.Location = New System.Drawing.Point(114, 88)
        Me.txtKozaInfo.Name = "txtKozaInfo"
        Me.txtKozaInfo.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtKozaInfo.OutBackColor = System.Drawing.Color.White
        Me.txtKozaInfo.Size = New System.Drawing.Size(430, 22)
        Me.txtKozaInfo.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 123)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 19)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "振替案内"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFurikaeAnnai
        '
        Me.txtFurikaeAnnai.BackColor = System.Drawing.Color.White
        Me.txtFurikaeAnnai.Location = New System.Drawing.Point(114, 120)
        Me.txtFurikaeAnnai.Multiline = True
        Me.txtFurikaeAnnai.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFurikaeAnnai.Name = "txtFurikaeAnnai"
        Me.txtFurikaeAnnai.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtFurikaeAnnai.OutBackColor = System.Drawing.Color.White
        Me.txtFurikaeAnnai.Size = New System.Drawing.Size(430, 90)
        Me.txtFurikaeAnnai.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 223)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 19)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "プリンター名"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPrinterName
        '
        Me.txtPrinterName.BackColor = System.Drawing.Color.White
        Me.txtPrinterName.Location = New System.Drawing.Point(114, 220)
        Me.txtPrinterName.Name = "txtPrinterName"
        Me.txtPrinterName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPrinterName.OutBackColor = System.Drawing.Color.White
        Me.txtPrinterName.Size = New System.Drawing.Size(430, 22)
        Me.txtPrinterName.TabIndex = 9
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(656, 444)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(109, 41)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(775, 444)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(109, 41)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(896, 497)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "オプション"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtJihi01 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtJihi02 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtJihi03 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtJihi04 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtJihi05 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtJihi06 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtJihi07 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtJihi08 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtJihi09 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtJihi10 As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtHospZip As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents cmdGetHospital As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtHospAdd As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtHospName As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtHospTel As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtNyukinKubun As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtKozaInfo As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFurikaeAnnai As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPrinterName As GarrolioTextBox7.GarrolioTextBox7
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class

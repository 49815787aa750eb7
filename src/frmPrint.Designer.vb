<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrint
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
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
        Me.components = New System.ComponentModel.Container()
        Me.ViewerControl1 = New AdvanceSoftware.VBReport8.ViewerControl()
        Me.CellReport1 = New AdvanceSoftware.VBReport8.CellReport(Me.components)
        Me.SuspendLayout()
        '
        'ViewerControl1
        '
        Me.ViewerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ViewerControl1.Enabled = False
        Me.ViewerControl1.Location = New System.Drawing.Point(0, 0)
        Me.ViewerControl1.Margin = New System.Windows.Forms.Padding(5)
        Me.ViewerControl1.MinimumSize = New System.Drawing.Size(113, 100)
        Me.ViewerControl1.Name = "ViewerControl1"
        Me.ViewerControl1.ShowReportFrame = AdvanceSoftware.VBReport8.ReportFrame.[False]
        Me.ViewerControl1.Size = New System.Drawing.Size(1067, 562)
        Me.ViewerControl1.TabIndex = 1
        '
        'CellReport1
        '
        Me.CellReport1.TemporaryPath = Nothing
        '
        'frmPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1067, 562)
        Me.Controls.Add(Me.ViewerControl1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "frmPrint"
        Me.Text = "請求書発行"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ViewerControl1 As AdvanceSoftware.VBReport8.ViewerControl
    Friend WithEvents CellReport1 As AdvanceSoftware.VBReport8.CellReport
End Class

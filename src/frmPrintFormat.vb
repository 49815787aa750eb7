''' <summary>
''' A dialog for editing entries 1 to 44 of the shared strPrintFormat array, shown in text boxes
''' txtData01 to txtData44 inside GroupBox1. Loading fills the boxes from the array. New calls
''' Put_Sys_Format_First and then refreshes the boxes from the array. Save copies the boxes back
''' into the array, calls Put_Sys_Format and closes.
''' </summary>
Public Class frmPrintFormat

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click

        Dim I As Integer = 0
        Dim J As Integer = 0

        I = basORCA_GairaiSeikyu_Print.Put_Sys_Format_First()

        For J = 1 To 44
            ' The index is padded to two digits, so J = 7 finds "txtData07".
            GroupBox1.Controls.Item("txtData" & J.ToString("00")).Text = strPrintFormat(J)
        Next J

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim I As Integer = 0
        Dim J As Integer = 0

        ' Slots 45 to 100 have no text box, so this leaves them empty before saving.
        For J = 1 To 100
            strPrintFormat(J) = ""
        Next J

        For J = 1 To 44
            strPrintFormat(J) = GroupBox1.Controls.Item("txtData" & J.ToString("00")).Text
        Next J

        I = basORCA_GairaiSeikyu_Print.Put_Sys_Format()

        Me.Close()

    End Sub

    Private Sub frmPrintFormat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim I As Integer = 0

        Me.Icon = frmMain.Icon

        For I = 1 To 44
            GroupBox1.Controls.Item("txtData" & I.ToString("00")).Text = strPrintFormat(I)
        Next I

    End Sub
End Class

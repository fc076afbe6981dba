''' <summary>
''' Edits shared settings: the default name held in strDefaultName, its kind strDefaultNameKubun
''' ("1" or "2"), the default printer and strTokumeiMode ("1" or "0"). On load, the shared values go
''' into the controls, and Add_PrinterName2Comb fills the printer list before the saved printer is
''' selected. OK copies the control values back, saves them with Put_Sys and closes. Cancel closes
''' without changing anything. Any other Kubun value, or a mode other than "1", leaves those
''' controls at their designer state.
''' </summary>
Public Class frmOption

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        'フォームからメモリへ
        strDefaultName = Me.txtSName.Text
        If optKubun1.Checked Then
            strDefaultNameKubun = "1"
        Else
            strDefaultNameKubun = "2"
        End If
        strDefaultPrinter = Me.cmbPrinter.Text
        If Me.chkTokumei.Checked Then
            strTokumeiMode = "1"
        Else
            strTokumeiMode = "0"
        End If
        'メモリからテーブルへ
        Dim rtn As Integer
        rtn = Put_Sys()
        Me.Close()


    End Sub

    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMain.Icon

        Me.txtSName.Text = strDefaultName
        Dim rtn As Integer
        If strDefaultNameKubun = "1" Then
            Me.optKubun1.Checked = True
        ElseIf strDefaultNameKubun = "2" Then
            Me.optKubun2.Checked = True
        End If

        rtn = Add_PrinterName2Comb(Me.cmbPrinter)
        Me.cmbPrinter.Text = strDefaultPrinter

        If strTokumeiMode = "1" Then
            Me.chkTokumei.Checked = True
        End If

    End Sub
End Class

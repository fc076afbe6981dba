''' <summary>
''' The trial and pass check at start: intFreeDay days from the first start (kept in the INI)
''' may be used on trial (intUserComplet = 0); a pass accepted by the licence service gives 1;
''' anything else leaves -1 and frmMain ends.
''' </summary>
Public Class frmKaniPass

    Private Sub frmKaniPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strFirstDay As String
        Dim dtFirst As Date
        Dim intLeft As Integer

        Me.Icon = frmMain.Icon
        ' Reset first, so closing the window without any button leaves the program refused.
        intUserComplet = -1

        strFirstDay = Get_IniValue("Pass", "FirstDay", "")
        ' A first start stores today, so later starts count the trial from that day.
        If strFirstDay.Length = 0 Then
            strFirstDay = Date.Today.ToString("yyyyMMdd")
            WritePrivateProfileString("Pass", "FirstDay", strFirstDay, Get_IniFileName())
        End If
        '読めない日付や未来の日付は試用期間切れとする
        If Not Date.TryParseExact(strFirstDay, "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, dtFirst) OrElse dtFirst > Date.Today Then
            ' MinValue makes the elapsed days far exceed intFreeDay, so no trial days are left.
            dtFirst = Date.MinValue
        End If
        ' Both dates are midnights, so TotalDays is whole days: with intFreeDay 14, a first day 13
        ' days ago leaves 1, and 14 days ago leaves 0.
        intLeft = CInt(Math.Max(0, intFreeDay - (Date.Today - dtFirst).TotalDays))

        If intLeft > 0 Then
            Me.lblMessage.Text = "試用期間はあと " & intLeft.ToString & " 日です。"
        Else
            Me.lblMessage.Text = "試用期間が終了しました。パスを入力して下さい。"
        End If
        ' Once no days are left, only a pass or End remains.
        Me.cmdTrial.Enabled = intLeft > 0
    End Sub

    Private Sub cmdPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPass.Click
        ' The pass is trimmed before the check; a refusal keeps the form open for another try.
        If Check_Pass(strProductID1, strProductID2, intPassHoushiki, Me.txtPass.Text.Trim()) Then
            intUserComplet = 1
            Me.Close()
        Else
            MessageBox.Show("パスが正しくありません。", "認証エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub cmdTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrial.Click
        intUserComplet = 0
        Me.Close()
    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        intUserComplet = -1
        Me.Close()
    End Sub

    Private Sub lnkMemberHP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMemberHP.LinkClicked
        ' Opens strMemberHP with the shell's default handler for it.
        System.Diagnostics.Process.Start(strMemberHP)
    End Sub

End Class

''' <summary>
''' Edits the ORCA connection settings: Load copies the basNpgsql globals into the boxes, and OK
''' writes them back and to the INI through Put_Sys_ORCA2. When a connection already exists, OK also
''' reconnects NpgsqlConn with the new settings. Cancel discards the edits.
''' </summary>
Public Class frmORCASetting2_2

    Private Sub frmORCASetting2_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
        Me.txtIPAddress.Text = strORCAIPAddress
        Me.txtPort.Text = strORCAPort
        Me.txtDBName.Text = strORCADBName
        Me.txtUser.Text = strORCAUser
        Me.txtPassword.Text = strORCAPassword
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'フォームからメモリへ
        strORCAIPAddress = Me.txtIPAddress.Text.Trim()
        strORCAPort = Me.txtPort.Text.Trim()
        strORCADBName = Me.txtDBName.Text.Trim()
        strORCAUser = Me.txtUser.Text.Trim()
        ' Only the password is not trimmed, so any spaces typed in it are kept.
        strORCAPassword = Me.txtPassword.Text
        'メモリからINIへ
        Put_Sys_ORCA2()

        '接続済みなら新しい設定でつなぎ直す（初回起動時は frmMain_Load が接続する）
        If NpgsqlConn IsNot Nothing Then
            ' If the port's CInt or Open fails, the message is shown and the form still closes,
            ' leaving NpgsqlConn closed.
            Try
                NpgsqlConn.Close()
                strNpgsqlConnection = Create_Connection_Npgsql2()
                NpgsqlConn = New Npgsql.NpgsqlConnection(strNpgsqlConnection)
                NpgsqlConn.Open()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ORCA接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
        Me.Close()
    End Sub

End Class

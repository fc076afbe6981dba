Imports System.text.RegularExpressions

Module basAutoUpdate
    ''' <summary>
    ''' strUpdateURL must be set before any call here, because it is both the version page to read
    ''' and the base for the executable URL. Check_Update fills strUpdate_Version only when it finds
    ''' a differing version.
    ''' </summary>
    Public strUpdateURL, strUpdate_Version As String
    ''' <summary>
    ''' Returns 1 only when an exception reaches this handler. It returns 0 when there is no update,
    ''' when the user declines and when Download_Update_File fails, because that method reports its
    ''' own errors. A successful download restarts the application into the new executable.
    ''' </summary>
    Public Function Auto_Update() As Integer
        Dim rtn As Integer = 0
        Dim UPFlg As Boolean = False
        Dim uprtn As Integer = 0

        Try

            UPFlg = Check_Update()
            If UPFlg = True Then

                If MessageBox.Show("最新版 " + strUpdate_Version + "に更新しますか？", _
                                "更新確認", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    uprtn = Download_Update_File()
                    If uprtn = 0 Then
                        Application.Restart()
                    End If

                End If
            Else
                MessageBox.Show("最新のバージョンです。", "更新版なし", MessageBoxButtons.OK, MessageBoxIcon.Information)
                rtn = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            rtn = 1
        End Try

        Return rtn

    End Function
    Public Function Check_Update() As Boolean
        Dim rtn As Boolean
        Dim s As String = ""
        Dim strAppVer As String = System.String.Format("Ver-{0}", My.Application.Info.Version.ToString())
        Dim st, ed As Integer
        st = 0
        ed = 0
        rtn = False

        Dim result As String

        Try
            Using wc As New System.Net.WebClient

                ' The page is decoded as Shift-JIS (code page 932) so the Japanese marker " は"
                ' matches.
                wc.Encoding = System.Text.Encoding.GetEncoding(932)
                result = wc.DownloadString(strUpdateURL)
            End Using

            st = result.IndexOf("Ver-", 0)
            If st >= 0 Then
                ed = result.IndexOf(" は", st)
                s = result.Substring(st, ed - st)
            End If

            ' This is a plain string inequality, so any different version counts as an update,
            ' including an older one.
            If s.Length > 0 AndAlso s <> strAppVer Then
                rtn = True
                strUpdate_Version = s
            Else
                rtn = False
            End If

        Catch ex As Exception
            ' Rethrows so that Auto_Update shows the message and returns 1.
            Throw
        End Try
        Return rtn
    End Function

    Public Function Download_Update_File() As Integer
        Dim rtn As Integer
        Dim exename = Get_AppExeName2()
        Dim strPath As String = Get_AppPath2() + "\"
        Dim sURI As String
        ' For example, a URL ending in app.html points the download at app.exe in the same place.
        sURI = strUpdateURL.Replace(".html", ".exe")
        Dim sRtn As String = ""
        rtn = 0

        Try
            ' File.Move throws if the target exists, so any leftover .old copy is removed first.
            If File_Found(strPath + exename + ".old") Then
                System.IO.File.Delete(strPath + exename + ".old")
            End If

            '現在のファイルをリネームする
            System.IO.File.Move(strPath + exename + ".exe", strPath + exename + ".old")
            'ファイルのダウンロード
            sRtn = DownLoadFile_VBOnly(sURI, strPath + exename + ".exe")
            ' An empty string from DownLoadFile_VBOnly means success. Any other text is treated as
            ' the error message shown below.
            If sRtn.Length = 0 Then
                rtn = 0
            Else
                'ダウンロードに失敗した場合は、途中まで書かれたファイルを消して、ファイル名を元に戻す
                If File_Found(strPath + exename + ".exe") Then System.IO.File.Delete(strPath + exename + ".exe")
                System.IO.File.Move(strPath + exename + ".old", strPath + exename + ".exe")
                MessageBox.Show(sRtn, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                rtn = 1
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            rtn = 1
        End Try

        Return rtn

    End Function
End Module

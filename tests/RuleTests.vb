Imports System.IO

''' <summary>The rules that the jobs rest on: the search's conditions, paging, dates, masking, trial, update.</summary>
Public Class RuleTests
    Implements IDisposable

    Public Sub New()
        Reset_Ini()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Get_IniFileName())
    End Sub

    <Fact>
    Public Sub Search_ConditionsAndSortOrders()
        Dim f As frmMain = Start_Main()
        ' Sets every condition on the form, clicks search, and returns each row as its patient
        ' number and disease (cells 0 and 6), joined by commas.
        Dim search = Function(strName As String, blnPrefix As Boolean, strGaiNyu As String, strSyubyo As String, strTenki As String, strSort As String) As String
                         f.txtSName.Text = strName
                         f.optKubun1.Checked = blnPrefix
                         f.optKubun2.Checked = Not blnPrefix
                         f.cmbGaiNyu.Text = strGaiNyu
                         f.cmbSyubyo.Text = strSyubyo
                         f.cmbTenki.Text = strTenki
                         f.cmbSort.Text = strSort
                         f.cmdSearch.PerformClick()
                         Return String.Join(",", f.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(6).Value))
                     End Function

        ' With prefix matching (optKubun1), リハビリ finds nothing, while the partial matching below
        ' finds rows containing it.
        Assert.Equal("", search("リハビリ", True, "", "", "", "患者番号"))
        Assert.Equal("00101 変形性膝関節症,00101 腰痛症", search("運動器", True, "", "", "", "患者番号"))
        Assert.Equal("", search("旧", False, "", "", "", "患者番号"))
        Assert.Equal("00101 変形性膝関節症,00101 腰痛症", search("リハビリ", False, "外来のみ", "", "", "患者番号"))
        Assert.Equal("00212 脳梗塞後遺症", search("リハビリ", False, "入院のみ", "", "", "患者番号"))
        Assert.Equal("00101 変形性膝関節症,00212 脳梗塞後遺症", search("リハビリ", False, "", "主病名のみ", "", "患者番号"))
        ' （ with partial matching returns all four rows, so only the outcome box narrows these
        ' cases.
        Assert.Equal("00101 腰痛症", search("（", False, "", "", "治癒", "患者番号"))
        Assert.Equal("00305 肩関節周囲炎", search("（", False, "", "", "中止", "患者番号"))
        Assert.Equal("00101 変形性膝関節症,00212 脳梗塞後遺症", search("（", False, "", "", "転帰なし", "患者番号"))
        ' The same four rows in name order and in terminal-digit order, each differing from
        ' patient-number order.
        Assert.Equal("00305 肩関節周囲炎,00212 脳梗塞後遺症,00101 変形性膝関節症,00101 腰痛症", search("（", False, "", "", "", "患者氏名"))
        Assert.Equal("00101 変形性膝関節症,00101 腰痛症,00305 肩関節周囲炎,00212 脳梗塞後遺症", search("（", False, "", "", "", "ターミナルデジット"))
        ' The caption counts the rows of the last search.
        Assert.Equal("検索結果  4件", f.GroupBox2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Print_StartsANewPageWithItsHeaderEvery40Rows()
        ' With 41 rows at 40 a page, i = 39 goes to sheet row 1 + 1 + 39 = 41; i = 40 starts page
        ' 2, with its header again at row 1 and the value 41 at row 2.
        Dim dgv As New DataGridView
        Dim rpt As New VBReport.XlsReportCtrl.XlsReportCtrl
        ' Without this, the grid's blank new row would be counted and printed too.
        dgv.AllowUserToAddRows = False
        dgv.Columns.Add("c1", "番号")
        For i As Integer = 1 To 41
            dgv.Rows.Add(i.ToString)
        Next
        ' Nothing and 0 fill the unused key arguments; mode 0 is preview.
        Assert.Equal(0, DGV2EXCEL4(rpt, dgv, "t.xls", "s", 1, 40, Nothing, 0, "", Nothing, 0, 0, ""))
        Dim lines() As String = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "XlsReportCtrl.txt"))
        Assert.Equal({"page 2: s", "1" & vbTab & "番号", "2" & vbTab & "41"}, lines.Skip(44).ToArray())
        Assert.Equal("41" & vbTab & "40", lines(43))
    End Sub

    <Fact>
    Public Sub Dates_ToSlashesAndToJapaneseEras_AndMasking()
        Assert.Equal("2026/12/15", Convert_ORCADate("20261215"))
        Assert.Equal("", Convert_ORCADate(""))
        ' Each pair straddles an era change: the last day of one era, then the first day of the
        ' next, whose year is padded to 01.
        Assert.Equal("T15.12.24", Convert_ORCADate_Wareki2("19261224"))
        Assert.Equal("S01.12.25", Convert_ORCADate_Wareki2("19261225"))
        Assert.Equal("S64.01.07", Convert_ORCADate_Wareki2("19890107"))
        Assert.Equal("H01.01.08", Convert_ORCADate_Wareki2("19890108"))
        Assert.Equal("H31.04.30", Convert_ORCADate_Wareki2("20190430"))
        Assert.Equal("R01.05.01", Convert_ORCADate_Wareki2("20190501"))
        Assert.Equal("", Convert_ORCADate_Wareki2(""))
        ' Text no longer than the kept count comes back unchanged.
        Assert.Equal("AB", Convert_Tokumei("AB", 3, "X"))
    End Sub

    ''' <summary>Shows the trial form for a first start on strFirstDay; returns its message and whether 試用 is enabled.</summary>
    Private Function Trial(ByVal strFirstDay As String, ByVal strPass As String) As String
        Dim strResult As String = ""
        ' Writing FirstDay first makes the form's Load count from that day instead of from today.
        WritePrivateProfileString("Pass", "FirstDay", strFirstDay, Get_IniFileName())
        ' Fixed at 14 so that the day offsets below give known results.
        intFreeDay = 14
        Using k As New frmKaniPass
            Answering(Sub(d)
                          Dim p As frmKaniPass = CType(d, frmKaniPass)
                          ' The message and the trial button's state are read before any click, as
                          ' Load left them.
                          strResult = p.lblMessage.Text & " " & p.cmdTrial.Enabled
                          If strPass.Length > 0 Then
                              p.txtPass.Text = strPass
                              p.cmdPass.PerformClick()
                          End If
                          ' When trial is disabled, closing the form leaves intUserComplet at -1.
                          If p.cmdTrial.Enabled Then p.cmdTrial.PerformClick() Else p.Close()
                      End Sub, Sub() k.ShowDialog())
        End Using
        Return strResult
    End Function

    <Fact>
    Public Sub Trial_DaysLeft_Expired_AndAPassRefused()
        Assert.Equal("試用期間はあと 1 日です。 True", Trial(Date.Today.AddDays(-13).ToString("yyyyMMdd"), ""))
        Assert.Equal(0, intUserComplet)
        ' 14 days back leaves no days, and the pass is refused because Check_Pass accepts none,
        ' which shows 認証エラー.
        Assert.Equal("試用期間が終了しました。パスを入力して下さい。 False", Trial(Date.Today.AddDays(-14).ToString("yyyyMMdd"), "ABCD-1234"))
        Assert.Equal({"認証エラー"}, Captions)
        Assert.Equal(-1, intUserComplet)
        ' A future first day and an unreadable one both count as expired.
        Assert.EndsWith("False", Trial(Date.Today.AddDays(30).ToString("yyyyMMdd"), ""))
        Assert.EndsWith("False", Trial("garbage", ""))
        Assert.Equal(-1, intUserComplet)
    End Sub

    <Fact>
    Public Sub VersionUp_ComparesThePageWithTheProgramsVersion()
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "riha_update_test")
        ' Binding port 0 lets the system pick a free port, which is then released for the server
        ' to take.
        Dim l As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        l.Start()
        Dim intPort As Integer = CType(l.LocalEndpoint, System.Net.IPEndPoint).Port
        l.Stop()
        Directory.CreateDirectory(strDir & "/update")
        Dim server As Process = Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateServer.exe") & """ " & intPort & " """ & strDir & """")
        Try
            ' Waits up to 50 × 100 ms for the server to accept connections.
            For i As Integer = 1 To 50
                Try
                    Using c As New System.Net.Sockets.TcpClient("127.0.0.1", intPort)
                    End Using
                    Exit For
                Catch ex As System.Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            ' Every request goes through the proxy, and the server answers by path whatever host
            ' is named, so the update URL's host is never looked up.
            System.Net.WebRequest.DefaultWebProxy = New System.Net.WebProxy("127.0.0.1", intPort)
            strUpdateURL = "http://www.vendor.example/update/ORCA_Riha_Byomei.html"
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            ' A page naming the running version means no update; a higher version means one, kept
            ' in strUpdate_Version; a page without a version means none.
            File.WriteAllText(strDir & "/update/ORCA_Riha_Byomei.html", "<p>Ver-" & My.Application.Info.Version.ToString() & " は最新版です</p>", enc)
            Assert.False(Check_Update())
            File.WriteAllText(strDir & "/update/ORCA_Riha_Byomei.html", "<p>Ver-9.0.0.1 は公開中です</p>", enc)
            Assert.True(Check_Update())
            Assert.Equal("Ver-9.0.0.1", strUpdate_Version)
            File.WriteAllText(strDir & "/update/ORCA_Riha_Byomei.html", "<p>メンテナンス中です</p>", enc)
            Assert.False(Check_Update())
        Finally
            ' Runs even after a failed assert, so the server does not outlive the test and later
            ' requests stop using the proxy.
            server.Kill()
            System.Net.WebRequest.DefaultWebProxy = Nothing
        End Try
    End Sub

End Class

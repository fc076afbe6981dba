Imports System.IO

''' <summary>One test a job, through frmMain and its forms, against the stand-in database.</summary>
Public Class JobTests
    Implements IDisposable

    Public Sub New()
        ' Each test starts from an INI holding only the database address and port, so no first
        ' trial day, options or printer carry over.
        Reset_Ini()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The INI is removed after each test, so the next one starts again from Reset_Ini.
        File.Delete(Get_IniFileName())
    End Sub

    <Fact>
    Public Sub Start_FirstStartAsksForTheORCASettings_ThenConnectsWithThem()
        ' With no INI the address is empty, and the test expects a 初回起動 message followed by the
        ' settings form.
        File.Delete(Get_IniFileName())
        ' An empty manual.pdf beside the program is what enables the manual menu item, as asserted
        ' below; it is deleted right after the start.
        File.WriteAllText(Get_AppPath2() & "/manual.pdf", "")
        Dim f As New frmMain
        ' The first dialog is the trial form; any other modal form is taken to be the settings
        ' form and is filled with the database's address and port.
        Answering(Sub(d)
                      If TypeOf d Is frmKaniPass Then
                          CType(d, frmKaniPass).cmdTrial.PerformClick()
                      Else
                          Dim s As frmORCASetting2_2 = CType(d, frmORCASetting2_2)
                          s.txtIPAddress.Text = "127.0.0.1"
                          s.txtPort.Text = DbPort
                          s.cmdOK.PerformClick()
                      End If
                  End Sub, Sub() f.Show())
        File.Delete(Get_AppPath2() & "/manual.pdf")

        Assert.Equal({"初回起動"}, Captions)
        Assert.EndsWith(" - 試用中", f.Text)
        Assert.Equal(ConnectionState.Open, NpgsqlConn.State)
        Assert.True(f.mnuHelpManual.Enabled)
        ' Blanking the port and reloading it proves that the port came back from the INI written
        ' by the settings form's OK.
        strORCAPort = ""
        Get_Sys_ORCA2()
        Assert.Equal(DbPort, strORCAPort)
        f.Close()
    End Sub

    <Fact>
    Public Sub ORCASettings_FromTheMenu_AreSavedAndUsedAtOnce()
        Dim f As frmMain = Start_Main()
        Answering(Sub(d)
                      ' Only the database name changes; the connection must then report postgres
                      ' and be open, which shows it was rebuilt at once.
                      CType(d, frmORCASetting2_2).txtDBName.Text = "postgres"
                      CType(d, frmORCASetting2_2).cmdOK.PerformClick()
                  End Sub, Sub() f.mnuToolORCA.PerformClick())

        Assert.Equal("postgres", NpgsqlConn.Database)
        Assert.Equal(ConnectionState.Open, NpgsqlConn.State)
        Assert.Equal("postgres", Get_IniValue("ORCA", "DBName", ""))
        f.Close()
    End Sub

    <Fact>
    Public Sub Search_FillsTheGrid_AndAnEmptyNameOnlyWarns()
        Dim f As frmMain = Start_Main()
        f.txtSName.Text = ""
        ' No answer is needed because only a message box is expected, and Answer_One closes
        ' message boxes itself.
        Answering(Nothing, Sub() f.cmdSearch.PerformClick())
        Assert.Equal({"指定エラー"}, Captions)
        Assert.Equal(0, f.dgvData.Rows.Count)

        f.txtSName.Text = "リハビリ"
        f.cmdSearch.PerformClick()
        ' The caption has two spaces between 検索結果 and the count.
        Assert.Equal("検索結果  3件", f.GroupBox2.Text)
        ' The cells are joined by "|": number, name, kana, sex, era birth date, main mark,
        ' disease, start date, outcome and outcome date, with blanks left empty.
        Assert.Equal("00212|鈴木 花子|スズキ ハナコ|女|H01.05.07|主|脳梗塞後遺症|2026/08/01||", Row(f, 0))
        Assert.Equal("00101|山田 太郎|ヤマダ タロウ|男|S20.03.12||腰痛症|2026/09/15|治癒|2026/11/20", Row(f, 2))
        f.Close()
    End Sub

    <Fact>
    Public Sub AnonymousMode_MasksNumberNameAndKana()
        ' Tokumei 1 turns masking on: the expected row keeps 3 digits of 00101, 1 character of the
        ' name, and the kana up to its space.
        WritePrivateProfileString("Option", "Tokumei", "1", Get_IniFileName())
        Dim f As frmMain = Start_Main()
        f.txtSName.Text = "運動器"
        f.cmdSearch.PerformClick()
        Assert.Equal("001XX|山〇〇〇〇|ヤマダ 〇〇〇|男|S20.03.12|主|変形性膝関節症|2026/10/01||", Row(f, 0))
        f.Close()
    End Sub

    <Fact>
    Public Sub CSVOutput_SavesTheGridWhereTheDialogSays()
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "riha_byomei_test.csv")
        Dim f As frmMain = Start_Main()
        f.txtSName.Text = "リハビリ"
        f.cmdSearch.PerformClick()
        Answering(Sub(d)
                      ' Gathers every control under the dialog breadth first: the list grows while
                      ' it is walked, and the loop stops when the index reaches its end.
                      Dim all As New List(Of Control)({d})
                      For i As Integer = 0 To Integer.MaxValue
                          If i = all.Count Then Exit For
                          all.AddRange(all(i).Controls.Cast(Of Control))
                      Next
                      ' The file name box is found by its .csv text, and the Save button by its
                      ' text with the access key mark removed.
                      all.OfType(Of ComboBox).First(Function(c) c.Text.EndsWith(".csv")).Text = strFile
                      all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                  End Sub, Sub() f.cmdOut.PerformClick())

        Assert.Equal({"保存完了"}, Captions)
        Dim lines() As String = File.ReadAllLines(strFile, System.Text.Encoding.GetEncoding(932))
        File.Delete(strFile)
        ' The file holds the header plus the three rows that the リハビリ search found, with each
        ' field quoted.
        Assert.Equal(4, lines.Length)
        Assert.Equal("""患者番号"",""氏名"",""フリガナ"",""性"",""生年月日"",""主"",""傷病名"",""開始日"",""転帰"",""転帰日""", lines(0))
        Assert.Equal("""00212"",""鈴木 花子"",""スズキ ハナコ"",""女"",""H01.05.07"",""主"",""脳梗塞後遺症"",""2026/08/01"","""",""""", lines(1))
        f.Close()
    End Sub

    <Fact>
    Public Sub Print_PreviewsOrPrintsToTheOptionsPrinter_AndNeedsASearchFirst()
        Dim strOut As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "XlsReportCtrl.txt")
        WritePrivateProfileString("Option", "PrinterName", "PrinterA", Get_IniFileName())
        File.Delete(strOut)
        Dim f As frmMain = Start_Main()
        ' Printing before any search only warns and writes no report file.
        Answering(Nothing, Sub() f.cmdPrint.PerformClick())
        Assert.Equal({"保険点数検索発行不可"}, Captions)
        Assert.False(File.Exists(strOut))

        f.txtSName.Text = "リハビリ"
        f.cmdSearch.PerformClick()
        f.chkPreview.Checked = False
        f.cmdPrint.PerformClick()
        ' The report file holds the mode line, the template, the page, the header at sheet row 1,
        ' then the three rows at rows 2 to 4: seven lines in all.
        Dim lines() As String = File.ReadAllLines(strOut)
        Assert.Equal("print: PrinterA", lines(0))
        Assert.EndsWith("リハビリ患者傷病名検索.xls", lines(1))
        Assert.Equal("page 1: リハビリ患者傷病名検索", lines(2))
        Assert.StartsWith("1" & vbTab & "患者番号" & vbTab & "氏名", lines(3))
        Assert.StartsWith("4" & vbTab & "00101", lines(6))
        Assert.Equal(7, lines.Length)

        f.chkPreview.Checked = True
        f.cmdPrint.PerformClick()
        Assert.Equal("preview", File.ReadAllLines(strOut)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Options_AreSavedAndFillTheNextStart()
        Dim f As frmMain = Start_Main()
        Answering(Sub(d)
                      Dim o As frmOption = CType(d, frmOption)
                      o.txtSName.Text = "消炎"
                      o.optKubun1.Checked = True
                      o.cmbPrinter.Text = "PrinterB"
                      o.chkTokumei.Checked = True
                      o.cmdOK.PerformClick()
                  End Sub, Sub() f.mnuToolOption.PerformClick())
        f.Close()

        ' Blanking the globals first means the asserts below pass only if the second start reloads
        ' them from the INI.
        strDefaultName = ""
        strDefaultPrinter = ""
        strTokumeiMode = "0"
        Dim g As frmMain = Start_Main()
        Assert.Equal({"消炎", "PrinterB", "1"}, {strDefaultName, strDefaultPrinter, strTokumeiMode})
        Assert.Equal("消炎", g.txtSName.Text)
        Assert.True(g.optKubun1.Checked)
        g.Close()
    End Sub

    <Fact>
    Public Sub About_ShowsTheVersion()
        Dim strVersion As String = ""
        Dim f As frmMain = Start_Main()
        Answering(Sub(d)
                      strVersion = CType(d, frmAbout2).lblVersion.Text
                      CType(d, frmAbout2).cmdOK.PerformClick()
                  End Sub, Sub() f.mnuHelpAbout.PerformClick())
        ' The label must carry the assembly's own version after "Ver-".
        Assert.Equal("Ver-" & GetType(frmMain).Assembly.GetName().Version.ToString(), strVersion)
        f.Close()
    End Sub

    <Fact>
    Public Sub Exit_ByTheButtonAndByTheMenu()
        Dim f As frmMain = Start_Main()
        ' Both the button and the menu item must dispose the form, not merely hide it.
        f.cmdEnd.PerformClick()
        Assert.True(f.IsDisposed)
        Dim g As frmMain = Start_Main()
        g.mnuFileEnd.PerformClick()
        Assert.True(g.IsDisposed)
    End Sub

End Class

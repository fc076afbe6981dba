Option Explicit On

Imports Npgsql

Imports VB = Microsoft.VisualBasic
Imports System.IO
''' <summary>
''' Main search form. Load opens the shared PostgreSQL connection. The search button builds a single
''' SQL string and hands it to Set_Data, which fills the ten grid columns that Set_Grid laid out at
''' load. The CSV and print buttons then export whatever the grid currently holds.
''' </summary>
Public Class frmMain

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the current grid contents to a CSV file. The default file name carries a timestamp
    ''' so repeated exports do not collide. Nothing happens when the grid is empty or the save
    ''' dialog returns an empty name.
    ''' </summary>
    Private Sub cmdOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOut.Click
        Dim i As Integer
        Dim cFILE As String
        Dim strFile As String
        Try
            If dgvData.Rows.Count > 0 Then
                ' The format string uses hh, a 12-hour clock, so a morning export and an afternoon
                ' export at the same clock time produce the same default name.
                strFile = " リハ患者病名検索-" & DateTime.Now.ToString("yyyyMMdd-hhmmss") & ".csv"
                cFILE = Save_FileName(strFile, Get_AppPath2(), "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*", "保存ファイル名")
                If cFILE.Length > 0 Then
                    i = DGV2CSV(dgvData, cFILE)
                    ' DGV2CSV reports success with 0; any other value is treated as a failed save.
                    If i = 0 Then
                        MessageBox.Show(cFILE & "に保存しました。", "保存完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("保存できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the grid through the Excel-template report control using the template file in the
    ''' application folder. It refuses to run until a search has filled at least one row.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        Dim i As Integer
        Dim intMode As Integer = 0
        Dim strKey() As String = Nothing

        If dgvData.Rows.Count = 0 Then
            MessageBox.Show("検索を行って実行して下さい。", "保険点数検索発行不可", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        strPrinterName2 = strDefaultPrinter
        ' intMode stays 0 when the preview box is ticked and becomes 1 when it is not, so that
        ' flag alone chooses between preview and direct output.
        If chkPreview.Checked = False Then intMode = 1
        ' strKey is Nothing and is passed in both key-array positions, so no key columns are
        ' handed to the report.
        i = DGV2EXCEL4(XlsReportCtrl1, dgvData, Get_AppPath2() & "\リハビリ患者傷病名検索.xls", "リハビリ患者傷病名検索", 1, 40, strKey, 0, "", strKey, 0, intMode, "")
    End Sub

    ''' <summary>
    ''' Builds one query that lists every disease-name row for patients who had a matching treatment
    ''' in the chosen month. The treatment match is a subquery of patient ids. The disease-name
    ''' filters, outcome filters and sort order are appended around that subquery before Set_Data
    ''' runs it.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim i As Integer
        Dim strWW As String
        Dim strWhere As String = ""
        Dim strReceWhere As String = ""
        Dim strSort As String = ""

        Dim strSryYM As String
        Dim strSryCdName As String
        Dim strJoken As String
        Dim strName As String
        Dim strWW1 As String

        ' The treatment name is required because the subquery below has no other condition that
        ' narrows the treatments.
        If txtSName.Text.Length = 0 Then
            MessageBox.Show("対象行為を指定して下さい。", "指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Takes the first seven characters of the month picker's text, in the form yyyy/MM, and
        ' removes the slash, so yyyy/MM becomes yyyyMM for comparison with sryym. This relies on
        ' the picker's text starting with a four-digit year, a slash and a two-digit month.
        strSryYM = txtSMonth.Text.Substring(0, 7).Replace("/", "").Trim()
        ' Doubling single quotes keeps a quote typed in the name from closing the SQL literal.
        ' optKubun1 makes a prefix match, abc becoming abc%; otherwise the match is a substring
        ' match, %abc%.
        If optKubun1.Checked Then
            strName = txtSName.Text.Trim().Replace("'", "''") & "%"
        Else
            strName = "%" & txtSName.Text.Trim().Replace("'", "''") & "%"
        End If

        ' The SELECT joins patient number, patient info and disease-name rows on ptid, so each
        ' disease row of a patient becomes one result row.
        strWhere = "select tbl_ptnum.ptnum,tbl_ptinf.ptid,tbl_ptinf.kananame,tbl_ptinf.name,tbl_ptinf.sex,tbl_ptinf.birthday,tbl_ptbyomei.* from tbl_ptnum INNER JOIN tbl_ptinf ON tbl_ptnum.ptid=tbl_ptinf.ptid INNER JOIN tbl_ptbyomei ON tbl_ptinf.ptid=tbl_ptbyomei.ptid"

        ' The subquery returns distinct patient ids from treatment rows. A treatment row can carry
        ' up to three codes, srycd1 to srycd3. The first is inner-joined and the other two are
        ' left-joined to the point table, so rows with empty second or third codes are still kept.
        strSryCdName = "SELECT DISTINCT tbl_sryact.ptid  AS キー"
        strSryCdName = strSryCdName & " FROM tbl_sryact INNER JOIN tbl_tensu ON tbl_sryact.srycd1 = tbl_tensu.srycd LEFT JOIN tbl_tensu AS tbl_tensu_1 ON tbl_sryact.srycd2 = tbl_tensu_1.srycd LEFT JOIN tbl_tensu AS tbl_tensu_2 ON tbl_sryact.srycd3 = tbl_tensu_2.srycd"

        ' A treatment matches when any of its three codes has a name fitting the pattern and a
        ' yukoedymd of '99999999'. The point table can hold several rows per code, and that value
        ' limits each match to a single row of them.
        strJoken = " WHERE tbl_sryact.sryym='" & strSryYM & " ' AND ((tbl_tensu.name Like '" & strName & "' AND tbl_tensu.yukoedymd='99999999') OR (tbl_tensu_1.name Like '" & strName & "' AND tbl_tensu_1.yukoedymd='99999999') OR (tbl_tensu_2.name Like '" & strName & "' AND tbl_tensu_2.yukoedymd='99999999'))"
        ' Any other inpatient/outpatient choice adds no nyugaikbn condition, so both kinds are
        ' searched.
        If cmbGaiNyu.Text = "外来のみ" Then
            strJoken = strJoken & " AND tbl_sryact.nyugaikbn='2'"
        ElseIf cmbGaiNyu.Text = "入院のみ" Then
            strJoken = strJoken & " AND tbl_sryact.nyugaikbn='1'"
        End If
        strReceWhere = " WHERE tbl_ptbyomei.ptid IN (" & strSryCdName & strJoken & ")"
        If cmbSyubyo.Text = "主病名のみ" Then strReceWhere = strReceWhere & " AND syubyoflg='1'"
        ' Each outcome label maps to its tenkikbn code. 転帰なし maps to a single space, the value
        ' this filter treats as having no outcome.
        If cmbTenki.Text.Length > 0 Then
            strWW1 = ""
            If cmbTenki.Text = "治癒" Then strWW1 = " tenkikbn='1'" ':病名の転帰区分対応（'1'治癒'2'死亡'3'中止' '）
            If cmbTenki.Text = "中止" Then strWW1 = " tenkikbn='3'" ':病名の転帰区分対応（'1'治癒'2'死亡'3'中止' '）
            If cmbTenki.Text = "死亡" Then strWW1 = " tenkikbn='2'" ':病名の転帰区分対応（'1'治癒'2'死亡'3'中止' '）
            If cmbTenki.Text = "移行" Then strWW1 = " tenkikbn='8'" ':病名の転帰区分対応（'1'治癒'2'死亡'3'中止' '）
            If cmbTenki.Text = "転帰なし" Then strWW1 = " tenkikbn=' '" ':病名の転帰区分対応（'1'治癒'2'死亡'3'中止' '）
            strReceWhere = strReceWhere & " AND " & strWW1
        End If
        ' If none of the three sort options is chosen, strSort stays empty and no ORDER BY is
        ' added.
        If cmbSort.Text = "患者番号" Then
            strSort = " ORDER BY ptnum,syubyoflg DESC,sryymd"
        ElseIf cmbSort.Text = "患者氏名" Then
            strSort = " ORDER BY kananame,syubyoflg DESC,sryymd"
        ElseIf cmbSort.Text = "ターミナルデジット" Then
            ' Sorts on the last two characters of ptnum, then the full number. For example, ptnum
            ' 12345 has length 5, so SUBSTR starts at 5-2+1=4 and yields 45.
            strSort = " ORDER BY SUBSTR(ptnum,LENGTH(ptnum)-2+1,LENGTH(ptnum)),ptnum,syubyoflg DESC,sryymd"
        End If
        strWW = strWhere & strReceWhere & strSort
        ' The button is disabled while Set_Data runs. Set_Data calls DoEvents per row, so without
        ' this a second click could start another search during the load.
        cmdSearch.Enabled = False
        i = Set_Data(strWW)
        cmdSearch.Enabled = True
    End Sub


    ''' <summary>
    ''' Runs the startup sequence in this order: license dialog, command-line check, settings, grid,
    ''' ORCA settings, connection, then default values. Any exception stops the remaining steps and
    ''' shows a message.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        Dim strCMD As String

        Try

            intFreeDay = 14
            strProductID1 = "Z8B"
            strProductID2 = "PW"
            intPassHoushiki = 1
            strMemberHP = "http://www.vendor.example/pass/member_orca_riha_byomei.htm"
            Dim frmKani As New frmKaniPass
            frmKani.ShowInTaskbar = False
            'フォームをクラスのインスタンスとして表示
            frmKani.ShowDialog(Me)
            'フォームの扱いが終わったら捨てる
            frmKani.Dispose()

            strCMD = Get_CommandLine()
            ' The Debug55 token forces intUserComplet and intDebugMode to 1. It is then stripped
            ' so the remaining command line is stored without it.
            If strCMD.Length > 0 AndAlso strCMD.IndexOf("Debug55") >= 0 Then
                intUserComplet = 1
                intDebugMode = 1
                strCMD = strCMD.Replace("Debug55", "").Trim()
            End If
            strStartUpCommand = strCMD

            '認証されてない場合は終了
            If intUserComplet = -1 Then End
            If intUserComplet = 0 Then Me.Text = Me.Text & " - 試用中"

            i = Get_Sys()
            ' Set_Grid must run before any search because Set_Data writes cells by index 0 to 9.
            i = Set_Grid()
            i = Get_Sys_ORCA2()

            'ヘルプ
            mnuHelpManual.Enabled = File.Exists(Get_AppPath2() & "\manual.pdf")

            '初回起動設定用
            If strORCAIPAddress.Length = 0 Then
                MessageBox.Show("ORCAの接続設定を行って下さい。", "初回起動", MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmORCASetting2_2.ShowDialog(Me)
            End If

            ' The connection opened below stays open for the life of the form. NpgsqlConn and
            ' NpgsqlCmd are shared state used outside this method.
            strNpgsqlConnection = Create_Connection_Npgsql2()

            ' Create Postgres client proxy object
            NpgsqlConn = New NpgsqlConnection(strNpgsqlConnection)
            NpgsqlCmd = New NpgsqlCommand

            ' Open connection to Postgres
            NpgsqlConn.Open()

            '差込み
            txtSMonth.Value = Date.Today
            ' Fills the saved default treatment name. Its match mode is restored only when the
            ' stored kind is "1" or "2"; any other value leaves the option buttons as designed.
            txtSName.Text = strDefaultName
            If strDefaultNameKubun = "1" Then
                optKubun1.Checked = True
            ElseIf strDefaultNameKubun = "2" Then
                optKubun2.Checked = True
            End If

        Catch ex As Exception
            ' A failed connection is recognised by text in the exception message and leaves
            ' NpgsqlConnOpen False. Other errors only show their message.
            If ex.Message.IndexOf("接続の確立に失敗") >= 0 Then
                MessageBox.Show("ORCAに接続できません。", "ORCA接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                NpgsqlConnOpen = False
            Else
                MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try

    End Sub

    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim f2 As New frmAbout2
        f2.ShowInTaskbar = False
        'フォームをクラスのインスタンスとして表示
        f2.ShowDialog(Me)
        'フォームの扱いが終わったら捨てる
        f2.Dispose()
    End Sub
    Private Sub mnuHelpManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpManual.Click
        ' Opens manual.pdf with its associated program. The menu item is enabled only if the file
        ' existed at load.
        System.Diagnostics.Process.Start(Get_AppPath2() & "\manual.pdf")
    End Sub
    Private Sub mnuHelpVerUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpVerUp.Click
        Dim i As Integer = 0

        ' strUpdateURL is set immediately before Auto_Update is called, which is the value this
        ' form supplies for the update check.
        strUpdateURL = "http://www.vendor.example/update/ORCA_Riha_Byomei.html"
        i = Auto_Update()

    End Sub
    Private Sub mnuToolOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOption.Click
        Dim f2 As New frmOption
        f2.ShowInTaskbar = False
        'フォームをクラスのインスタンスとして表示
        f2.ShowDialog(Me)
        'フォームの扱いが終わったら捨てる
        f2.Dispose()
    End Sub

    Private Sub mnuToolORCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolORCA.Click
        Dim f2 As New frmORCASetting2_2
        f2.ShowInTaskbar = False
        'フォームをクラスのインスタンスとして表示
        f2.ShowDialog(Me)
        'フォームの扱いが終わったら捨てる
        f2.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the grid, runs the query and writes one grid row per reader row. It then shows the
    ''' row count in the group box caption and returns 0 when it finishes without an exception.
    ''' </summary>
    Private Function Set_Data(ByVal strWWSQL As String) As Integer
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim intRow As Integer = 0
        Dim strSeibetu As String

        Try
            Cursor.Current = Cursors.WaitCursor

            '一括データクリア処理
            With dgvData
                ' The grid is hidden during the clear and the load so it does not redraw for every
                ' row. The exception path makes it visible again.
                .Visible = False
                If .Rows.Count > 0 Then
                    ' Removing index 0 once per original row empties the grid, because each
                    ' removal shifts the remaining rows up.
                    For j = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With

            i = Execute_QueryNpgSQL(strWWSQL, 1)
            ' With no rows returned, the grid stays empty and the caption shows 0 件.
            If NpgsqlDataRdr IsNot Nothing AndAlso NpgsqlDataRdr.HasRows Then

                intRow = -1
                k = 0
                With dgvData
                    .Visible = False
                    Do Until NpgsqlDataRdr.Read = False
                        intRow = intRow + 1
                        .Rows.Add()

                        ' In mode "0" the number and both names are shown as stored. In any other
                        ' mode each value passes through Convert_Tokumei with its own length and
                        ' mask-character arguments.
                        If strTokumeiMode = "0" Then
                            .Rows(intRow).Cells(0).Value = NpgsqlDataRdr("ptnum").ToString.Trim()
                            .Rows(intRow).Cells(1).Value = NpgsqlDataRdr("name").ToString.Trim()
                            .Rows(intRow).Cells(2).Value = NpgsqlDataRdr("kananame").ToString.Trim()
                        Else
                            .Rows(intRow).Cells(0).Value = Convert_Tokumei(NpgsqlDataRdr("ptnum").ToString.Trim(), 3, "X")
                            .Rows(intRow).Cells(1).Value = Convert_Tokumei(NpgsqlDataRdr("name").ToString.Trim(), 1, "〇")
                            .Rows(intRow).Cells(2).Value = Convert_Tokumei(NpgsqlDataRdr("kananame").ToString.Trim(), 4, "〇")
                        End If

                        strSeibetu = "男"
                        ' Only the code "2" gives 女; every other value, including empty, is shown
                        ' as 男.
                        If NpgsqlDataRdr("sex").ToString = "2" Then strSeibetu = "女"
                        .Rows(intRow).Cells(3).Value = strSeibetu
                        .Rows(intRow).Cells(4).Value = Convert_ORCADate_Wareki2(NpgsqlDataRdr("birthday").ToString.Trim())
                        If NpgsqlDataRdr("syubyoflg").ToString.Trim = "1" Then
                            .Rows(intRow).Cells(5).Value = "主"
                        End If
                        .Rows(intRow).Cells(6).Value = NpgsqlDataRdr("byomei").ToString.Trim
                        .Rows(intRow).Cells(7).Value = Convert_ORCADate(NpgsqlDataRdr("sryymd").ToString.Trim)
                        ' An empty outcome code leaves both the outcome and outcome-date cells
                        ' blank. A code other than 1, 2, 3 or 8 still fills the date but leaves
                        ' the label blank.
                        If NpgsqlDataRdr("tenkikbn").ToString.Trim.Length > 0 Then
                            If NpgsqlDataRdr("tenkikbn").ToString.Trim = "1" Then
                                .Rows(intRow).Cells(8).Value = "治癒"
                            ElseIf NpgsqlDataRdr("tenkikbn").ToString.Trim = "2" Then
                                .Rows(intRow).Cells(8).Value = "死亡"
                            ElseIf NpgsqlDataRdr("tenkikbn").ToString.Trim = "3" Then
                                .Rows(intRow).Cells(8).Value = "中止"
                            ElseIf NpgsqlDataRdr("tenkikbn").ToString.Trim = "8" Then
                                .Rows(intRow).Cells(8).Value = "移行"
                            End If
                            .Rows(intRow).Cells(9).Value = Convert_ORCADate(NpgsqlDataRdr("tenkiymd").ToString.Trim)
                        End If

                        k = k + 1
                        ' DoEvents keeps the window responsive during long loads. It also lets
                        ' other events run in the middle of the loop.
                        Application.DoEvents()
                    Loop
                    .Visible = True
                End With
                ' The reader is closed only on the path that had rows.
                NpgsqlDataRdr.Close()
            End If

            GroupBox2.Text = "検索結果  " & k.ToString & "件"

            i = 0
        Catch ex As Exception
            dgvData.Visible = True
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Cursor.Current = Cursors.Default
        Return i
    End Function

    ''' <summary>
    ''' Adds the ten columns whose order and indices Set_Data depends on, turns off header-click
    ''' sorting so the grid keeps the SQL order, and selects whole rows. It returns 0, or -1 after
    ''' showing any error.
    ''' </summary>
    Private Function Set_Grid() As Integer
        Dim i As Integer = 0
        Dim c As DataGridViewColumn

        Cursor.Current = Cursors.WaitCursor
        Try
            With dgvData
                .Visible = False
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter  '中寄せで表示

                .Columns.Add("column1", "患者番号")
                '列全体のヘッダテキストを設定します。
                .Columns(0).HeaderText = "患者番号"
                '列の幅を設定します。
                .Columns(0).Width = 80
                '列全体のセルの表示を設定します。
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                '2列目
                '列を作成します。 (列名はcolumn2、ヘッダテキストは"氏名")
                .Columns.Add("column2", "氏名")
                '列全体のヘッダテキストを設定します。
                .Columns(1).HeaderText = "氏名"
                '列の幅を設定します。
                .Columns(1).Width = 120
                '列全体のセルの表示を設定します。
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                '3列目
                .Columns.Add("column3", "フリガナ")
                '列全体のヘッダテキストを設定します。
                .Columns(2).HeaderText = "フリガナ"
                '列の幅を設定します。
                .Columns(2).Width = 120
                '列全体のセルの表示を設定します。
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                '4列目
                .Columns.Add("column4", "性別")
                ' The header is shortened to 性 so it fits the 30-pixel column.
                .Columns(3).HeaderText = "性"
                .Columns(3).Width = 30
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                '5列目
                .Columns.Add("column5", "生年月日")
                .Columns(4).HeaderText = "生年月日"
                .Columns(4).Width = 90
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                '6列目
                .Columns.Add("column6", "主")
                .Columns(5).HeaderText = "主"
                .Columns(5).Width = 40
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                '7列目
                .Columns.Add("column7", "傷病名")
                .Columns(6).HeaderText = "傷病名"
                .Columns(6).Width = 240
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                '8列目
                .Columns.Add("column8", "開始日")
                .Columns(7).HeaderText = "開始日"
                .Columns(7).Width = 90
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                '9列目
                .Columns.Add("column9", "転帰")
                .Columns(8).HeaderText = "転帰"
                .Columns(8).Width = 70
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                '10列目
                .Columns.Add("column10", "転帰日")
                .Columns(9).HeaderText = "転帰日"
                .Columns(9).Width = 90
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            End With

            ' Disabling column sorting keeps the displayed order the same as the ORDER BY, which
            ' is also the order the CSV and print exports use.
            For Each c In dgvData.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvData.Visible = True
            i = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            i = -1
        End Try

        Return i
    End Function

End Class

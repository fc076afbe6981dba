Option Explicit On

Module basCommon

    Public strPrinterName2 As String = ""

    '試用・パス認証（frmKaniPass）
    Public intFreeDay As Integer
    Public strProductID1 As String = ""
    Public strProductID2 As String = ""
    Public intPassHoushiki As Integer
    Public strMemberHP As String = ""
    ' -1: not allowed to go on, 0: on trial, 1: pass accepted
    Public intUserComplet As Integer = -1
    Public intDebugMode As Integer = 0
    Public strStartUpCommand As String = ""

    ''' <summary>The program's folder, without a trailing "\".</summary>
    Public Function Get_AppPath2() As String
        Return My.Application.Info.DirectoryPath.TrimEnd("\"c)
    End Function

    ''' <summary>The program's file name without its extension.</summary>
    Public Function Get_AppExeName2() As String
        Return My.Application.Info.AssemblyName
    End Function

    ''' <summary>The INI file that Get_Sys and Put_Sys use.</summary>
    Public Function Get_IniFileName() As String
        Return System.Windows.Forms.Application.StartupPath.TrimEnd("\"c) & "\" & Get_AppExeName2() & ".ini"
    End Function

    Public Function Get_IniValue(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        Dim strBuff As New System.Text.StringBuilder(256)
        GetPrivateProfileString(strSection, strKey, strDefault, strBuff, strBuff.Capacity, Get_IniFileName())
        Return strBuff.ToString
    End Function

    Public Function File_Found(ByVal strPath As String) As Boolean
        Return System.IO.File.Exists(strPath)
    End Function

    ''' <summary>Downloads the file: "" on success, else the error's message.</summary>
    Public Function DownLoadFile_VBOnly(ByVal strURI As String, ByVal strPath As String) As String
        Try
            My.Computer.Network.DownloadFile(strURI, strPath)
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function Get_CommandLine() As String
        Return String.Join(" ", My.Application.CommandLineArgs)
    End Function

    ''' <summary>The file chosen in a save dialog, "" when cancelled.</summary>
    Public Function Save_FileName(ByVal strFileName As String, ByVal strFolder As String, ByVal strFilter As String, ByVal strTitle As String) As String
        Using dlg As New SaveFileDialog
            dlg.FileName = strFileName
            dlg.InitialDirectory = strFolder
            dlg.Filter = strFilter
            dlg.Title = strTitle
            If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function

    ''' <summary>Writes the grid's header and rows as CSV (Shift_JIS): 0 on success.</summary>
    Public Function DGV2CSV(ByVal dgv As DataGridView, ByVal strFile As String) As Integer
        Try
            Using sw As New System.IO.StreamWriter(strFile, False, System.Text.Encoding.GetEncoding(932))
                sw.WriteLine(CSV_Line(Get_Header(dgv)))
                For Each r As DataGridViewRow In dgv.Rows
                    sw.WriteLine(CSV_Line(Get_Row(r)))
                Next
            End Using
            Return 0
        Catch ex As Exception
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Writes the grid's header and rows into the template's sheet through the report control,
    ''' the header at intStartRow and intPageRows rows a page. intMode 0 shows a preview, 1 prints
    ''' to strPrinterName2. The key, title and option parameters are not used by this program.
    ''' </summary>
    Public Function DGV2EXCEL4(ByVal xlsReport As VBReport.XlsReportCtrl.XlsReportCtrl, ByVal dgv As DataGridView, ByVal strTemplate As String, ByVal strSheet As String, ByVal intStartRow As Integer, ByVal intPageRows As Integer, ByVal strKey1() As String, ByVal intKey1 As Integer, ByVal strTitle As String, ByVal strKey2() As String, ByVal intKey2 As Integer, ByVal intMode As Integer, ByVal strOption As String) As Integer
        Try
            xlsReport.ReportStart(strTemplate)
            For i As Integer = 0 To dgv.Rows.Count - 1
                If i Mod intPageRows = 0 Then
                    xlsReport.PageStart(strSheet)
                    xlsReport.SetRow(intStartRow, Get_Header(dgv))
                End If
                xlsReport.SetRow(intStartRow + 1 + i Mod intPageRows, Get_Row(dgv.Rows(i)))
            Next
            xlsReport.ReportEnd(intMode, strPrinterName2)
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return 1
        End Try
    End Function

    Private Function CSV_Line(ByVal strValues() As String) As String
        Return String.Join(",", strValues.Select(Function(s) """" & s.Replace("""", """""") & """"))
    End Function

    Private Function Get_Header(ByVal dgv As DataGridView) As String()
        Return dgv.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray()
    End Function

    Private Function Get_Row(ByVal r As DataGridViewRow) As String()
        Return r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)).ToArray()
    End Function

    Public Function Add_PrinterName2Comb(ByVal cmb As ComboBox) As Integer
        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cmb.Items.Add(strPrinter)
        Next
        Return 0
    End Function

    ''' <summary>Keeps the first intKeep characters; each of the rest becomes strMark.</summary>
    Public Function Convert_Tokumei(ByVal strText As String, ByVal intKeep As Integer, ByVal strMark As String) As String
        If strText.Length <= intKeep Then Return strText
        Return strText.Substring(0, intKeep) & StrDup(strText.Length - intKeep, strMark)
    End Function

    ''' <summary>"yyyyMMdd" to "yyyy/MM/dd"; "" for a blank value.</summary>
    Public Function Convert_ORCADate(ByVal strDate As String) As String
        If strDate.Trim().Length = 0 Then Return ""
        Return strDate.Substring(0, 4) & "/" & strDate.Substring(4, 2) & "/" & strDate.Substring(6, 2)
    End Function

    ''' <summary>"yyyyMMdd" to the Japanese era date, as "S45.03.12"; "" for a blank value.</summary>
    Public Function Convert_ORCADate_Wareki2(ByVal strDate As String) As String
        If strDate.Trim().Length = 0 Then Return ""
        Dim dt As Date = Date.ParseExact(strDate, "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
        Dim jc As New System.Globalization.JapaneseCalendar
        Return "MTSHR".Substring(jc.GetEra(dt) - 1, 1) & jc.GetYear(dt).ToString("00") & "." & dt.ToString("MM.dd")
    End Function

End Module

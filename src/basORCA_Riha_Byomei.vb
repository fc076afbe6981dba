' Loads and saves four option settings in the "Option" section of an INI file in the application's
' startup folder, whose base name comes from Get_AppExeName2. Get_Sys fills the public fields from
' that file, and Put_Sys writes the current field values back under the same keys.
Option Explicit On
Option Strict On

Module basORCA_Riha_Byomei

    Public strTokumeiMode As String = "0"
    Public strDefaultName As String = ""
    Public strDefaultNameKubun As String = "2"

    Public strDefaultPrinter As String = ""

    Public Function Get_Sys() As Integer
        Dim intRc As Integer
        Dim strIniFile As String
        Dim strBuff As New System.Text.StringBuilder

        ' The capacity is passed as the buffer size for every read, so each value is limited to
        ' what fits in 256 characters, and the builder is reused from key to key.
        strBuff.Capacity = 256

        strIniFile = System.Windows.Forms.Application.StartupPath
        ' A separator is added only when missing, so a root path that already ends in "\" isn't
        ' doubled.
        If strIniFile.EndsWith("\") = False Then
            strIniFile = strIniFile & "\"
        End If
        strIniFile = strIniFile & Get_AppExeName2() & ".ini"

        ' A missing key yields the default given here, which matches the field's initial value.
        intRc = GetPrivateProfileString("Option", "Tokumei", "0", strBuff, strBuff.Capacity, strIniFile)
        strTokumeiMode = strBuff.ToString

        intRc = GetPrivateProfileString("Option", "DefaultName", "", strBuff, strBuff.Capacity, strIniFile)
        strDefaultName = strBuff.ToString

        intRc = GetPrivateProfileString("Option", "DefaultNameKubun", "2", strBuff, strBuff.Capacity, strIniFile)
        strDefaultNameKubun = strBuff.ToString

        intRc = GetPrivateProfileString("Option", "PrinterName", "", strBuff, strBuff.Capacity, strIniFile)
        strDefaultPrinter = strBuff.ToString

        Return 0
    End Function

    Public Function Put_Sys() As Integer
        Dim intRc As Integer
        Dim strIniFile As String

        strIniFile = System.Windows.Forms.Application.StartupPath
        If strIniFile.EndsWith("\") = False Then
            strIniFile = strIniFile & "\"
        End If
        strIniFile = strIniFile & Get_AppExeName2() & ".ini"

        ' Put_Sys returns 0 whatever each write returns.
        intRc = WritePrivateProfileString("Option", "Tokumei", strTokumeiMode, strIniFile)
        intRc = WritePrivateProfileString("Option", "DefaultName", strDefaultName, strIniFile)
        intRc = WritePrivateProfileString("Option", "DefaultNameKubun", strDefaultNameKubun, strIniFile)
        intRc = WritePrivateProfileString("Option", "PrinterName", strDefaultPrinter, strIniFile)

        Return 0
    End Function


End Module

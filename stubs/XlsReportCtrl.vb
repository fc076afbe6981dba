' Stand-in for the commercial Excel report control, a renderer and printer that cannot be had
' here. It takes the rows of each page and, instead of a preview or a print-out, writes the
' pages with the mode and the printer to XlsReportCtrl.txt beside the program.
Namespace VBReport.XlsReportCtrl

    Public Enum xlCtrlMode
        Normal = 0
    End Enum

    Public Class XlsReportCtrl
        Inherits System.Windows.Forms.Control

        Public Property CtrlMode As xlCtrlMode
        Public Property TempPath As String = ""

        Private ReadOnly lines As New List(Of String)
        Private intPage As Integer

        Public Sub ReportStart(ByVal strTemplate As String)
            lines.Clear()
            intPage = 0
            lines.Add("template: " & strTemplate)
        End Sub

        Public Sub PageStart(ByVal strSheet As String)
            intPage = intPage + 1
            lines.Add("page " & intPage & ": " & strSheet)
        End Sub

        Public Sub SetRow(ByVal intRow As Integer, ByVal strValues() As String)
            lines.Add(intRow & vbTab & String.Join(vbTab, strValues))
        End Sub

        ''' <summary>intMode 0: preview, 1: print to strPrinter.</summary>
        Public Sub ReportEnd(ByVal intMode As Integer, ByVal strPrinter As String)
            lines.Insert(0, If(intMode = 0, "preview", "print: " & strPrinter))
            System.IO.File.WriteAllLines(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "XlsReportCtrl.txt"), lines)
        End Sub
    End Class

End Namespace

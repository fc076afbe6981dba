<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's jobs as a user would: each dialog that a job opens is answered on the UI
''' thread; a message box is closed with OK and its caption kept in Captions.
''' </summary>
Friend Module Dialogs

    Public ReadOnly Captions As New List(Of String)
    Public ReadOnly DbPort As String = If(Environment.GetEnvironmentVariable("ORCA_DB_PORT"), "55432")

    Public Sub Answering(ByVal answer As Action(Of Form), ByVal job As Action)
        Dim seen As New HashSet(Of Form)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each d As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If d.Modal AndAlso d.Visible AndAlso seen.Add(d) Then d.BeginInvoke(New Action(Sub() Answer_One(d, answer)))
                                   Next
                               End Sub
            t.Start()
            job()
        End Using
    End Sub

    Private Sub Answer_One(ByVal d As Form, ByVal answer As Action(Of Form))
        If d.GetType().Name = "MessageBoxForm" Then
            Captions.Add(d.Text)
            d.DialogResult = DialogResult.OK
        Else
            answer(d)
        End If
    End Sub

    ''' <summary>An INI with the stand-in database's settings, as after a first start.</summary>
    Public Sub Reset_Ini()
        System.IO.File.Delete(Get_IniFileName())
        WritePrivateProfileString("ORCA", "IPAddress", "127.0.0.1", Get_IniFileName())
        WritePrivateProfileString("ORCA", "Port", DbPort, Get_IniFileName())
        Captions.Clear()
    End Sub

    ''' <summary>Starts the main form as the program does, going on with the trial.</summary>
    Public Function Start_Main() As frmMain
        Dim f As New frmMain
        Answering(Sub(d) CType(d, frmKaniPass).cmdTrial.PerformClick(), Sub() f.Show())
        Return f
    End Function

    Public Function Row(ByVal f As frmMain, ByVal i As Integer) As String
        Return String.Join("|", f.dgvData.Rows(i).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))
    End Function

End Module

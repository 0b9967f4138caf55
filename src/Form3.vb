Imports System.IO
Imports System.Threading

Public Class Form3

    Dim TargetPath As String
    Dim MapList As List(Of String)
    Dim EachMapFolder As Boolean
    Dim Cancelled As Boolean

    ''' <summary>
    ''' Resets button texts, visibility and progress before ShowDialog, so the same form instance
    ''' can run again; the call blocks until the dialog closes.
    ''' </summary>
    Sub Load(_TargetPath As String, _EachMapFolder As Boolean, Maps As List(Of String))
        Button2.Visible = False
        Cancelled = False
        Button1.Text = "Abbrechen"
        Button3.Visible = True
        ProgressBar1.Value = 0
        TargetPath = _TargetPath
        MapList = Maps
        EachMapFolder = _EachMapFolder
        ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Button1 serves as both cancel and close; Load and the end of Extract set its text, and
        ' that text picks the branch.
        If Button1.Text = "Schliessen" Then
            Close()
        Else
            If MsgBox("Bist du sicher, dass du den aktuellen Prozess beenden willst?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Close()
            Else
                Exit Sub
            End If
        End If
    End Sub


    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Mono's Process.Start opens no folder; xdg-open hands it to the desktop's file manager.
            Process.Start("xdg-open", """" & TargetPath & """")
        Else
            Process.Start(TargetPath)
        End If
    End Sub

    Private Sub Form3_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        lStatus.Text = "Extrahiere Map 0 von " & MapList.Count
        Me.ProgressBar1.Maximum = MapList.Count

        Dim t As New Thread(AddressOf Extract)
        t.Start()
    End Sub

    Public Sub Extract()

        For Each [Map] As String In MapList
            If Cancelled Then Exit Sub
            Try
                Me.Invoke(New MethodInvoker(Sub()
                                                ' The bar is incremented before each map runs, so
                                                ' with 4 maps the label reads "1 von 4... (25%)"
                                                ' while the first is still being extracted.
                                                Me.ProgressBar1.Increment(1)
                                                lStatus.Text = String.Format("Extrahiere Map {0} von {1}... ({2}%)", ProgressBar1.Value, ProgressBar1.Maximum, Math.Round(ProgressBar1.Value / ProgressBar1.Maximum * 100, 1))
                                            End Sub))

                Dim Path As String = TargetPath
                If EachMapFolder Then
                    ' For a map "C:\in\level1.map" this gives TargetPath\level1.
                    Path = TargetPath & "\" & System.IO.Path.GetFileNameWithoutExtension([Map])
                End If
                Dim ExtractorPath As String = Path & "\map_extract.exe"
                If Not Directory.Exists(Path) Then Directory.CreateDirectory(Path)
                ' The extractor is written into each output folder because it runs with that
                ' folder as its working directory.
                File.WriteAllBytes(ExtractorPath, My.Resources.map_extract)

                Dim p As New Process
                p.StartInfo.FileName = ExtractorPath
                p.StartInfo.WorkingDirectory = Path
                p.StartInfo.Arguments = """" & [Map] & """"
                p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                p.Start()
                p.WaitForExit()
                p.Dispose()
                Thread.Sleep(20)
                File.Delete(ExtractorPath)
            Catch ex As Exception
                ' A failing map is reported from the worker thread, and the loop goes on with the
                ' next map.
                MsgBox(String.Format("Fehler beim Extrahieren von {0}: {1}", [Map], ex.Message))
            End Try

        Next
        ' Skips the button swap when the form was closed during the run.
        If Cancelled Then Exit Sub

        Me.Invoke(New MethodInvoker(Sub()
                                        Button2.Visible = True
                                        Me.Button1.Text = "Schliessen"
                                        Me.Button3.Visible = False
                                    End Sub))
    End Sub

    ' Closing, by Abbrechen or the window's own button, stops Extract after the current map, before
    ' it calls Invoke on the closed form.
    Private Sub Form3_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Cancelled = True
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Killing the running extractor makes WaitForExit return, so only the current map is
        ' aborted and the loop moves on; the search stops at the first matching process.
        For Each p As Process In Process.GetProcesses()
            If p.ProcessName.Contains("map_extract") Then
                p.Kill()
                Exit Sub
            End If
        Next


    End Sub

End Class

' Each test drives the program's forms on its own thread, pumping messages while it waits.
Public Class FormTests

    Private ReadOnly Property Forms As Teeworlds_Map_Extractor.My.MyProject.MyForms
        Get
            Return Teeworlds_Map_Extractor.My.MyProject.Forms
        End Get
    End Property

    Private Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    Private Function FileNames(Folder As String) As String()
        Return Directory.GetFiles(Folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    ' Answers each open message box, on whichever thread shows it, with its default button: OK, Yes.
    Private Sub Confirm()
        For Each Box As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Box.Invoke(New MethodInvoker(AddressOf Box.AcceptButton.PerformClick))
        Next
    End Sub

    <Fact>
    Sub Form1ListsTheMapsOfBothFoldersInForm2()
        ' A missing downloadedmaps folder is reported, and the standard maps are listed all the same.
        For Each Missing As Boolean In {False, True}
            Dim Maps As String = NewFolder(), Downloaded As String = NewFolder()
            File.WriteAllText(Path.Combine(Maps, "a.map"), "")
            File.WriteAllText(Path.Combine(Maps, "b.map"), "")
            File.WriteAllText(Path.Combine(Downloaded, "c.map"), "")
            Dim Main As Form1 = Forms.Form1
            Main.Maps = Maps
            Main.Downloadedmaps = If(Missing, Path.Combine(Downloaded, "none"), Downloaded)
            Main.Show()
            Dim Deadline As Date = Date.Now.AddSeconds(30)
            Do Until (Not Main.Visible AndAlso Forms.Form2.Visible) OrElse Date.Now > Deadline
                Application.DoEvents()
                Confirm()
            Loop
            Dim Expected As List(Of String) = Directory.GetFiles(Maps).Select(Function(f) Path.GetFileName(f)).ToList()
            If Not Missing Then Expected.Add("c.map (heruntergeladen)")
            Assert.Equal(Expected, Forms.Form2.CheckedListBox1.Items.Cast(Of String)())
            Forms.Form2.Close()
            ' Closing Form2 ends the program: it closes the hidden main form.
            Assert.True(Main.IsDisposed)
        Next
    End Sub

    <Fact>
    Sub ExtrahierenWritesTheEmbeddedImagesOfEachCheckedMap()
        Dim Fixtures As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "maps")
        For Each EachMapFolder As Boolean In {False, True}
            Dim Target As String = NewFolder()
            Forms.Form2.Load(New List(Of Form1.Map) From {
                New Form1.Map With {.Type = Form1.MAPTYPE_STANDARD, .Path = Path.Combine(Fixtures, "one.map")},
                New Form1.Map With {.Type = Form1.MAPTYPE_DOWNLOADED, .Path = Path.Combine(Fixtures, "two.map")}})
            Forms.Form2.CheckedListBox1.SetItemChecked(0, True)
            Forms.Form2.CheckedListBox1.SetItemChecked(1, True)
            Forms.Form2.TextBox1.Text = Target
            Forms.Form2.CheckBox1.Checked = EachMapFolder
            ' Form3.Load is modal: the timer closes Form3 once it is done.
            Dim Finished As Boolean = False, Deadline As Date = Date.Now.AddSeconds(60)
            Using Timer As New Timer With {.Interval = 50}
                AddHandler Timer.Tick, Sub()
                                           If Forms.Form3.Button1.Text = "Schliessen" Then
                                               Timer.Stop()
                                               Finished = Forms.Form3.Button2.Visible
                                               Forms.Form3.Button1.PerformClick()
                                           ElseIf Date.Now > Deadline Then
                                               Timer.Stop()
                                               Forms.Form3.Close()
                                           End If
                                       End Sub
                Timer.Start()
                Forms.Form2.Button2.PerformClick()
            End Using
            Forms.Form2.Close()
            Assert.True(Finished)
            If EachMapFolder Then
                Assert.Equal({"red.png"}, FileNames(Path.Combine(Target, "one")))
                Assert.Equal({"blue.png", "grad.png"}, FileNames(Path.Combine(Target, "two")))
            Else
                Assert.Equal({"blue.png", "grad.png", "red.png"}, FileNames(Target))
            End If
        Next
    End Sub

    <Fact>
    Sub AbbrechenStopsTheExtractionAfterTheCurrentMap()
        Dim Maps As String = NewFolder(), Target As String = NewFolder()
        Dim List As List(Of String) = Enumerable.Range(1, 20).Select(Function(i) Path.Combine(Maps, i & ".map")).ToList()
        List.ForEach(Sub(m) File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "maps", "one.map"), m))
        Dim Clicked As Boolean = False
        Using Timer As New Timer With {.Interval = 50}
            ' The click, posted so that this tick ends first, asks in a modal message box; the timer
            ' ticks on inside it and answers Yes.
            AddHandler Timer.Tick, Sub()
                                       If Clicked Then
                                           Confirm()
                                       ElseIf Forms.Form3.Visible Then
                                           Clicked = True
                                           Forms.Form3.BeginInvoke(New MethodInvoker(AddressOf Forms.Form3.Button1.PerformClick))
                                       End If
                                   End Sub
            Timer.Start()
            Forms.Form3.Load(Target, True, List)
        End Using
        ' Once the current map is done, the extraction ends: no further map, and no error box from
        ' an Invoke on the closed form.
        Dim Deadline As Date = Date.Now.AddSeconds(30)
        Do While Directory.GetFiles(Target, "map_extract.exe", SearchOption.AllDirectories).Any() AndAlso Date.Now < Deadline
            Application.DoEvents()
        Loop
        Threading.Thread.Sleep(1000)
        Assert.Empty(Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm"))
        Assert.InRange(Directory.GetDirectories(Target).Length, 1, 19)
    End Sub

    <Fact>
    Sub WeiterEndsTheRunningMapExtract()
        Dim Tool As String = Path.Combine(NewFolder(), "map_extract")
        File.Copy("/bin/sleep", Tool)
        Dim Running As Process = Process.Start(Tool, "30")
        ' A click on the hidden Form3's Button3, as PerformClick only clicks a visible button.
        GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Forms.Form3.Button3, {EventArgs.Empty})
        Assert.True(Running.WaitForExit(5000))
    End Sub

End Class

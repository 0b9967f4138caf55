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

    <Fact>
    Sub Form1ListsTheMapsOfBothFoldersInForm2()
        Dim Maps As String = NewFolder(), Downloaded As String = NewFolder()
        File.WriteAllText(Path.Combine(Maps, "a.map"), "")
        File.WriteAllText(Path.Combine(Maps, "b.map"), "")
        File.WriteAllText(Path.Combine(Downloaded, "c.map"), "")
        Dim Main As Form1 = Forms.Form1
        Main.Maps = Maps
        Main.Downloadedmaps = Downloaded
        Main.Show()
        Dim Deadline As Date = Date.Now.AddSeconds(30)
        Do Until (Not Main.Visible AndAlso Forms.Form2.Visible) OrElse Date.Now > Deadline
            Application.DoEvents()
        Loop
        Dim Expected As List(Of String) = Directory.GetFiles(Maps).Select(Function(f) Path.GetFileName(f)).ToList()
        Expected.Add("c.map (heruntergeladen)")
        Assert.Equal(Expected, Forms.Form2.CheckedListBox1.Items.Cast(Of String)())
        Forms.Form2.Close()
        ' Closing Form2 ends the program: it closes the hidden main form.
        Assert.True(Main.IsDisposed)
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
    Sub WeiterEndsTheRunningMapExtract()
        Dim Tool As String = Path.Combine(NewFolder(), "map_extract")
        File.Copy("/bin/sleep", Tool)
        Dim Running As Process = Process.Start(Tool, "30")
        ' A click on the hidden Form3's Button3, as PerformClick only clicks a visible button.
        GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Forms.Form3.Button3, {EventArgs.Empty})
        Assert.True(Running.WaitForExit(5000))
    End Sub

End Class

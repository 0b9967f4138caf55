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

End Class

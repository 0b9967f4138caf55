''' <summary>
''' Lists the maps handed to Load in a checked list, marking downloaded ones, and lets the user pick
''' a target folder. Button2 then passes the paths of the checked maps, the folder and CheckBox1's
''' state on to Form3.Load.
''' </summary>
Public Class Form2

    ''' <summary>
    ''' Kept so that positions checked in CheckedListBox1 can be turned back into maps.
    ''' </summary>
    Dim MapList As List(Of Form1.Map)

    Sub Load(Maps As List(Of Form1.Map))
        MapList = Maps
        For Each [Map] As Form1.Map In Maps
            If [Map].Type = Form1.MAPTYPE_DOWNLOADED Then
                CheckedListBox1.Items.Add(System.IO.Path.GetFileName([Map].Path) & " (heruntergeladen)")
            Else
                CheckedListBox1.Items.Add(System.IO.Path.GetFileName([Map].Path))
            End If
        Next
        Show()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim Maps As New List(Of String)
        ' Each checked index equals its map's index in MapList, since Load adds exactly one item
        ' per map, in list order.
        For Each Index As Integer In CheckedListBox1.CheckedIndices
            Maps.Add(MapList(Index).Path)
        Next
        Form3.Load(TextBox1.Text, CheckBox1.Checked, Maps)
    End Sub

    ' Form1, the main form, is only hidden: closing it ends the program.
    Private Sub Form2_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Form1.Close()
    End Sub

End Class

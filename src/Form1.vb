' Builds a list of Teeworlds map files from two folders under the user's roaming application data
' and hands it to Form2. When the form is shown, a worker thread counts the files, then walks both
' folders again, recording each path with its type in MapList. Each control update goes through
' Invoke, so it runs on the UI thread while the worker waits. Once loading ends, the list is
' passed on and this form hides.
Imports System.IO
Imports System.Threading
Imports System.IO.Compression

Public Class Form1
    Private AppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Public Maps As String = AppData & "\Teeworlds\maps"
    Public Downloadedmaps As String = AppData & "\Teeworlds\downloadedmaps" 'C:\Users\%USERNAME%\AppData\Roaming\Teeworlds\downloadedmaps
    ''' <summary>
    ''' Summed over both folders by LoadMaps before any map is added; it becomes the progress bar's
    ''' maximum.
    ''' </summary>
    Private TotalMaps As Integer = 0
    ''' <summary>
    ''' Type holds MAPTYPE_STANDARD or MAPTYPE_DOWNLOADED, telling which folder Path came from.
    ''' </summary>
    Public Structure Map
        Dim Type As Integer
        Dim Path As String
    End Structure
    Public Const MAPTYPE_STANDARD As Integer = 0
    Public Const MAPTYPE_DOWNLOADED As Integer = 1
    Private MapList As List(Of Map)
    Delegate Sub UiCallback()
    ''' <summary>
    ''' Loading runs on a separate thread so the form can paint and show progress while the folders
    ''' are read.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown

        Dim LoadMapsThread As New Thread(New ThreadStart(AddressOf LoadMaps))
        LoadMapsThread.Start()

    End Sub
    Sub LoadMaps()
        ' A fresh list is made each run, and only this method fills it.
        MapList = New List(Of Map)
        If Not System.IO.Directory.Exists(Maps) Then
            MsgBox(String.Format("Der Pfad zum Teeworlds-Map-Ordner existiert nicht: {0}.", Maps))
        End If
        If Not System.IO.Directory.Exists(Downloadedmaps) Then
            MsgBox(String.Format("Der Pfad zum Teeworlds-Downloadedmaps-Ordner existiert nicht: {0}.", Downloadedmaps))

        End If
        ' Counting first lets the bar's maximum cover both folders, e.g. 10 standard plus 5
        ' downloaded files gives 15. GetFiles lists top-level files only; a missing folder adds none.
        For Each DefaultMap As String In If(System.IO.Directory.Exists(Maps), System.IO.Directory.GetFiles(Maps), New String() {})
            TotalMaps += 1
        Next
        For Each DownloadedMap As String In If(System.IO.Directory.Exists(Downloadedmaps), System.IO.Directory.GetFiles(Downloadedmaps), New String() {})
            TotalMaps += 1
        Next
        Invoke(New UiCallback(Sub()
                                  ProgressBar1.Maximum = TotalMaps
                              End Sub))


        For Each DefaultMap As String In If(System.IO.Directory.Exists(Maps), System.IO.Directory.GetFiles(Maps), New String() {})
            Invoke(New UiCallback(Sub()
                                      ' Value is read before the increment below, so with 15 maps
                                      ' the first file shows 0/15 and the last shows 14/15.
                                      lStatus.Text = String.Format("Lade Map ({0}/{1}): {2}", ProgressBar1.Value, ProgressBar1.Maximum, System.IO.Path.GetFileName(DefaultMap))
                                  End Sub))
            Dim MapObj As New Map
            MapObj.Type = MAPTYPE_STANDARD
            MapObj.Path = DefaultMap
            MapList.Add(MapObj)
            Invoke(New UiCallback(Sub()
                                      ProgressBar1.Increment(1)
                                  End Sub))

        Next
        ' Downloaded maps are added after all standard maps, so standard maps come first in the
        ' list.
        For Each DownloadedMap As String In If(System.IO.Directory.Exists(Downloadedmaps), System.IO.Directory.GetFiles(Downloadedmaps), New String() {})
            Invoke(New UiCallback(Sub()
                                      lStatus.Text = String.Format("Lade Map ({0}/{1}): {2}", ProgressBar1.Value, ProgressBar1.Maximum, System.IO.Path.GetFileName(DownloadedMap))
                                  End Sub))
            Dim MapObj As New Map
            MapObj.Type = MAPTYPE_DOWNLOADED
            MapObj.Path = DownloadedMap
            MapList.Add(MapObj)
            Invoke(New UiCallback(Sub()
                                      ProgressBar1.Increment(1)
                                  End Sub))
        Next
        ' This runs only after both loops, so Form2 receives the complete list.
        Invoke(New UiCallback(Sub()
                                  Form2.Load(MapList)
                              End Sub))
        Invoke(New UiCallback(Sub()
                                  Me.Hide()
                              End Sub))
    End Sub
End Class

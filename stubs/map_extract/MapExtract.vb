' Stand-in for Teeworlds' map_extract.exe, the game's native Windows tool, which can't be had here.
' Usage: map_extract "<map>". The map is a version 4 datafile; every embedded image in it is written
' as <name>.png into the working directory, external images are skipped. Any other file: nothing is
' written and the exit code is 1.
Module MapExtract

    Dim D As Byte()
    Dim DataOffsets, DataStart, DataSize, NumData As Integer

    Function Main(Args As String()) As Integer
        D = File.ReadAllBytes(Args(0))
        If D.Length < 36 OrElse Text.Encoding.ASCII.GetString(D, 0, 4) <> "DATA" OrElse ReadInt(4) <> 4 Then Return 1
        Dim NumItemTypes As Integer = ReadInt(16), NumItems As Integer = ReadInt(20)
        NumData = ReadInt(24)
        Dim ItemOffsets As Integer = 36 + NumItemTypes * 12
        DataOffsets = ItemOffsets + NumItems * 4
        Dim ItemStart As Integer = DataOffsets + NumData * 8
        DataStart = ItemStart + ReadInt(28)
        DataSize = ReadInt(32)

        For i As Integer = 0 To NumItems - 1
            Dim Item As Integer = ItemStart + ReadInt(ItemOffsets + i * 4)
            ' Fields after (type << 16 | id) and size: version, width, height, external, name, data.
            If (ReadInt(Item) >> 16 And &HFFFF) <> 2 OrElse ReadInt(Item + 20) <> 0 Then Continue For
            Dim Width As Integer = ReadInt(Item + 12), Height As Integer = ReadInt(Item + 16)
            Dim Name As String = Text.Encoding.ASCII.GetString(Data(ReadInt(Item + 24))).Split(Chr(0))(0)
            Dim Pixels As Byte() = Data(ReadInt(Item + 28))
            Using Picture As New Bitmap(Width, Height)
                For y As Integer = 0 To Height - 1
                    For x As Integer = 0 To Width - 1
                        Dim p As Integer = (y * Width + x) * 4
                        Picture.SetPixel(x, y, Color.FromArgb(Pixels(p + 3), Pixels(p), Pixels(p + 1), Pixels(p + 2)))
                    Next
                Next
                Picture.Save(Name & ".png", Imaging.ImageFormat.Png)
            End Using
        Next
        Return 0
    End Function

    Function ReadInt(Offset As Integer) As Integer
        Return BitConverter.ToInt32(D, Offset)
    End Function

    ' Data i runs from its offset to the next one's (the last to data_size): a 2-byte zlib header, then deflate.
    Function Data(Index As Integer) As Byte()
        Dim Start As Integer = ReadInt(DataOffsets + Index * 4)
        Dim Finish As Integer = If(Index = NumData - 1, DataSize, ReadInt(DataOffsets + Index * 4 + 4))
        Using Inflater As New DeflateStream(New MemoryStream(D, DataStart + Start + 2, Finish - Start - 2), CompressionMode.Decompress), Output As New MemoryStream
            Inflater.CopyTo(Output)
            Return Output.ToArray()
        End Using
    End Function

End Module

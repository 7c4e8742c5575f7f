' Stand-in for the part of Windows Media Center that creates UrlToCoverArt.dat. It writes an empty
' cover-art list, a binary-serialized Hashtable of music file path -> AlbumArt file path, where
' Media Center keeps it, unless one is there already.
Module MediaCenter
    Sub Main()
        Dim ArtCache As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Microsoft", "eHome", "Art Cache")
        Dim DatFile As String = IO.Path.Combine(ArtCache, "UrlToCoverArt.dat")
        If IO.File.Exists(DatFile) Then Return
        IO.Directory.CreateDirectory(ArtCache)
        Using DatStream As New IO.FileStream(DatFile, IO.FileMode.CreateNew)
            Dim Formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Formatter.Serialize(DatStream, New Hashtable)
        End Using
        Console.WriteLine("Created " & DatFile)
    End Sub
End Module

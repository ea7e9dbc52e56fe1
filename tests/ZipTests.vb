Imports Zennodex.IO.Compression

''' <summary>
''' Each test gets its own folder under the temp path. xUnit builds a new instance per test and
''' calls Dispose afterwards, which deletes the folder.
''' </summary>
Public Class ZipTests
    Implements IDisposable
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "ziptest_" & Guid.NewGuid.ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' Builds a small tree: a.txt, b.txt and sub/c.txt. The folder test depends on c.txt lying one
    ''' level down.
    ''' </summary>
    Private Function Sources() As String
        Dim src As String = Path.Combine(dir, "src")
        Directory.CreateDirectory(src)
        File.WriteAllText(Path.Combine(src, "a.txt"), "alpha alpha alpha")
        File.WriteAllText(Path.Combine(src, "b.txt"), "beta")
        Directory.CreateDirectory(Path.Combine(src, "sub"))
        File.WriteAllText(Path.Combine(src, "sub", "c.txt"), "gamma")
        Return src
    End Function

    <Fact>
    Public Sub CompressFolder_then_verify_and_extract_all_round_trip()
        Dim src As String = Sources()
        Dim archive As String = Path.Combine(dir, "folder.zip")
        ' PathType.Relative keeps "sub/c.txt" as the entry name, so extraction recreates the sub
        ' folder.
        Assert.True(Zip.CompressFolder(src, archive, True, True, Zip.CompressionLevel.High, Zip.PathType.Relative, False, True))
        Assert.True(Zip.VerifyArchive(archive, True))
        Dim outDir As String = Path.Combine(dir, "all")
        Assert.True(Zip.ExtractAllEntries(archive, outDir))
        Assert.Equal("alpha alpha alpha", File.ReadAllText(Path.Combine(outDir, "a.txt")))
        Assert.Equal("beta", File.ReadAllText(Path.Combine(outDir, "b.txt")))
        Assert.Equal("gamma", File.ReadAllText(Path.Combine(outDir, "sub", "c.txt")))
        ' Other zip tools also store each folder as an entry of its own ("sub/").
        Dim withFolder As String = Path.Combine(dir, "withfolder.zip")
        ' This archive is built with SharpZipLib: a data-less "sub/" entry comes before
        ' "sub/c.txt". ExtractAllEntries must turn the folder entry into a directory rather than
        ' fail on it.
        Using zs As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(withFolder))
            zs.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry("sub/"))
            zs.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry("sub/c.txt"))
            zs.Write(Text.Encoding.ASCII.GetBytes("gamma"), 0, 5)
        End Using
        Dim folderOut As String = Path.Combine(dir, "folderout")
        Assert.True(Zip.ExtractAllEntries(withFolder, folderOut))
        Assert.Equal("gamma", File.ReadAllText(Path.Combine(folderOut, "sub", "c.txt")))
    End Sub

    <Fact>
    Public Sub CompressFiles_then_extract_by_name_and_by_index()
        Dim src As String = Sources()
        Dim archive As String = Path.Combine(dir, "files.zip")
        Dim names() As String = {Path.Combine(src, "a.txt"), Path.Combine(src, "b.txt")}
        ' PathType.None stores bare file names, so both entries land straight in the destination
        ' folder.
        Assert.True(Zip.CompressFiles(names, archive, Zip.DefaultLevel, Zip.PathType.None, False, True))

        Dim byName As String = Path.Combine(dir, "byname")
        ' "B.TXT" still finds b.txt, so the name match ignores case. The file is written under its
        ' stored name, and no other entry is extracted.
        Assert.True(Zip.ExtractEntryByName(archive, byName, "B.TXT"))
        Assert.Equal("beta", File.ReadAllText(Path.Combine(byName, "b.txt")))
        Assert.False(File.Exists(Path.Combine(byName, "a.txt")))

        Dim byIndex As String = Path.Combine(dir, "byindex")
        ' Index 0 is a.txt, the first name passed to CompressFiles.
        Assert.True(Zip.ExtractEntryByIndex(archive, byIndex, 0))
        Assert.Equal("alpha alpha alpha", File.ReadAllText(Path.Combine(byIndex, "a.txt")))
        Assert.False(File.Exists(Path.Combine(byIndex, "b.txt")))
    End Sub

    <Fact>
    Public Sub Missing_archive_or_source_fails_without_leaving_files()
        Directory.CreateDirectory(dir)
        Dim missing As String = Path.Combine(dir, "missing.zip")
        ' On a missing archive the extract methods return False, but VerifyArchive throws instead.
        Assert.False(Zip.ExtractAllEntries(missing, dir))
        Assert.False(Zip.ExtractEntryByName(missing, dir, "a.txt"))
        Assert.False(Zip.ExtractEntryByIndex(missing, dir, 0))
        Assert.Throws(Of FileNotFoundException)(Function() Zip.VerifyArchive(missing, False))
        ' A source that cannot be read stops the run and no archive is left behind.
        Assert.False(Zip.CompressFiles(New String() {Path.Combine(dir, "nofile.txt")}, missing))
        Assert.False(File.Exists(missing))
        ' With overwrite, a failed run leaves the old archive as it was.
        Dim archive As String = Path.Combine(dir, "old.zip")
        Assert.True(Zip.CompressFiles(New String() {Path.Combine(Sources(), "b.txt")}, archive))
        ' The last two arguments turn on overwrite. A run that fails still leaves the earlier
        ' archive valid.
        Assert.False(Zip.CompressFiles(New String() {Path.Combine(dir, "nofile.txt")}, archive, Zip.DefaultLevel, Zip.PathType.None, True, True))
        Assert.True(Zip.VerifyArchive(archive, True))
    End Sub

    <Fact>
    Public Sub Failed_extraction_returns_False_and_leaves_the_destination_as_it_was()
        Dim src As String = Sources()
        Dim archive As String = Path.Combine(dir, "folder.zip")
        Assert.True(Zip.CompressFolder(src, archive, True, True, Zip.CompressionLevel.High, Zip.PathType.Relative, False, True))
        Dim outDir As String = Path.Combine(dir, "out")
        ' A name the archive does not hold.
        Assert.False(Zip.ExtractEntriesByName(archive, outDir, New String() {"a.txt", "none.txt"}))
        Assert.False(File.Exists(Path.Combine(outDir, "a.txt")))
        ' With overwrite, a.txt is replaced before "sub" (a file here) stops sub/c.txt: the old
        ' a.txt comes back.
        Directory.CreateDirectory(outDir)
        File.WriteAllText(Path.Combine(outDir, "a.txt"), "old")
        File.WriteAllText(Path.Combine(outDir, "sub"), "a file")
        ' With overwrite, a.txt is replaced first. Then the file named "sub" blocks sub/c.txt, and
        ' the call rolls back and restores "old".
        Assert.False(Zip.ExtractAllEntries(archive, outDir, Zip.PathType.Relative, True, False))
        Assert.Equal("old", File.ReadAllText(Path.Combine(outDir, "a.txt")))
    End Sub
End Class

' Wraps SharpZipLib to build zip archives from files or folders and to extract chosen entries,
' each as an all-or-nothing operation reported by a Boolean. Every public compress overload fills
' in defaults and a name transform, then funnels into the private CompressFiles, which writes a
' temp archive, checks each entry's CRC against its source file, tests the archive and only then
' moves it to the requested name. Extraction by name or of all entries first resolves to entry
' indices, then funnels into the full ExtractEntriesByIndex overload, which stages every entry in
' temp files before moving any into place and rolls back on failure. No state is shared between
' calls.
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Checksum
Imports System.Collections.Specialized
Imports System.IO

Public NotInheritable Class Zip

    ''' <summary>
    ''' Medium is 5 in the enum below, a mid-range deflate level used by every overload that takes
    ''' no level.
    ''' </summary>
    Private Const DEFAULT_LEVEL As CompressionLevel = CompressionLevel.Medium

    ''' <summary>
    ''' The private constructor stops instances being made, so the class is used only through its
    ''' Shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' The values 0 to 9 are passed unchanged to ZipOutputStream.SetLevel, so 0 stores data without
    ''' compression and 9 compresses hardest.
    ''' </summary>
    Enum CompressionLevel
        None = 0
        Lowest = 1
        Low = 2
        MediumLow = 3
        LowMedium = 4
        Medium = 5
        HighMedium = 6
        MediumHigh = 7
        High = 8
        Highest = 9
    End Enum

    ''' <summary>
    ''' Chooses how much of a path goes into entry names, and on extraction how much of an entry
    ''' name is recreated: None keeps only the file name, Relative keeps the part below a base
    ''' folder, and Full keeps the path from the drive root.
    ''' </summary>
    Enum PathType
        None
        Relative
        Full
    End Enum

    ''' <summary>
    ''' Read-only view of one archive entry. A default Entry holds no ZipEntry, so its properties
    ''' return empty values (Nothing, 0, a zero Date, or -1 for Index) instead of throwing.
    ''' </summary>
    Public Structure Entry
        Private m_Entry As ZipEntry

        Public ReadOnly Property Name() As String
            Get
                If m_Entry Is Nothing Then Return Nothing
                Return m_Entry.Name
            End Get
        End Property

        Public ReadOnly Property Size() As Long
            Get
                If m_Entry Is Nothing Then Return 0
                Return m_Entry.Size
            End Get
        End Property

        Public ReadOnly Property ModifiedDate() As Date
            Get
                If m_Entry Is Nothing Then Return New Date
                Return m_Entry.DateTime
            End Get
        End Property

        Public ReadOnly Property Attributes() As FileAttributes
            Get
                If m_Entry Is Nothing Then Return Nothing
                ' The zip's external attribute field is cast straight to FileAttributes, which
                ' matches how CompressFiles stores FileInfo.Attributes in it.
                Return CType(m_Entry.ExternalFileAttributes, FileAttributes)
            End Get
        End Property

        Public ReadOnly Property CompressedSize() As Long
            Get
                If m_Entry Is Nothing Then Return 0
                Return m_Entry.CompressedSize
            End Get
        End Property

        Public ReadOnly Property Checksum() As Long
            Get
                If m_Entry Is Nothing Then Return 0
                Return m_Entry.Crc
            End Get
        End Property

        Public ReadOnly Property Index() As Integer
            Get
                If m_Entry Is Nothing Then Return -1
                ' ZipFileIndex is a Long; Convert.ToInt32 throws an OverflowException if it is
                ' above Integer.MaxValue.
                Return Convert.ToInt32(m_Entry.ZipFileIndex)
            End Get
        End Property

        ''' <summary>
        ''' Friend, so only code in this assembly can create an Entry that wraps a real ZipEntry.
        ''' </summary>
        Friend Sub New(ByVal source As ZipEntry)
            m_Entry = source
        End Sub
    End Structure

#Region " Compress Files "

    Public Shared ReadOnly Property DefaultLevel() As CompressionLevel
        Get
            Return DEFAULT_LEVEL
        End Get
    End Property

    Public Shared Function CompressFile(ByVal sourceName As String) As Boolean
        Return CompressFiles(New String() {sourceName}, _
            Path.ChangeExtension(sourceName, ".zip"), _
            DEFAULT_LEVEL, PathType.Full, False, False)
    End Function

    Public Shared Function CompressFile(ByVal sourceName As String, ByVal archiveName As String) As Boolean
        Return CompressFiles(New String() {sourceName}, archiveName, _
            DEFAULT_LEVEL, PathType.Full, False, False)
    End Function

    Public Shared Function CompressFile(ByVal sourceName As String, _
                                        ByVal archiveName As String, _
                                        ByVal level As CompressionLevel, _
                                        ByVal includePath As Boolean, _
                                        ByVal overwrite As Boolean, _
                                        ByVal testData As Boolean) As Boolean
        ' IIf maps True to PathType.Full and False to PathType.None; it returns Object, hence the
        ' CType back to PathType.
        Return CompressFiles(New String() {sourceName}, archiveName, _
             level, CType(IIf(includePath, PathType.Full, PathType.None), PathType), overwrite, testData)
    End Function

    Public Shared Function CompressFolder(ByVal sourceName As String) As Boolean
        ' Recurses into subfolders and skips hidden files; C:\data\photos is stored as
        ' C:\data\photos.zip, with entry names that keep the full path minus the drive root.
        Return CompressFiles(GetFiles(sourceName, True, True), sourceName & ".zip", DEFAULT_LEVEL, New ZipNameTransform(), False, False)
    End Function

    Public Shared Function CompressFolder(ByVal sourceName As String, ByVal archiveName As String) As Boolean
        Return CompressFiles(GetFiles(sourceName, True, True), archiveName, DEFAULT_LEVEL, New ZipNameTransform(), False, False)
    End Function

    Public Shared Function CompressFolder(ByVal sourceName As String, _
                                          ByVal archiveName As String, _
                                          ByVal recursive As Boolean, _
                                          ByVal excludeHidden As Boolean, _
                                          ByVal level As CompressionLevel, _
                                          ByVal includePath As PathType, _
                                          ByVal overwrite As Boolean, _
                                          ByVal testData As Boolean) As Boolean
        Dim transform As ZipNameTransform

        ' With no Case Else, a value outside the enum leaves transform as Nothing, which gives the
        ' same file-name-only entries as None.
        Select Case includePath
            Case PathType.None
                transform = Nothing
            Case PathType.Relative
                transform = New ZipNameTransform(sourceName)
            Case PathType.Full
                transform = New ZipNameTransform()
        End Select

        ' The file list is gathered before CompressFiles opens the archive, so the archive being
        ' written is never in its own input.
        Return CompressFiles(GetFiles(sourceName, recursive, excludeHidden), archiveName, level, transform, overwrite, testData)
    End Function

    Public Shared Function CompressFiles(ByVal sourceNames() As String, ByVal archiveName As String) As Boolean
        Return CompressFiles(sourceNames, archiveName, DEFAULT_LEVEL, New ZipNameTransform(), False, False)
    End Function

    Public Shared Function CompressFiles(ByVal sourceNames() As String, _
                                         ByVal archiveName As String, _
                                         ByVal level As CompressionLevel, _
                                         ByVal includePath As PathType, _
                                         ByVal overwrite As Boolean, _
                                         ByVal testData As Boolean) As Boolean
        Dim transform As ZipNameTransform

        Select Case includePath
            Case PathType.None
                transform = Nothing
            Case PathType.Relative
                ' Relative names are cut below the deepest folder that GetCommonRoot finds for all
                ' inputs; when it finds none it returns an empty string.
                transform = New ZipNameTransform(GetCommonRoot(sourceNames))
            Case PathType.Full
                transform = New ZipNameTransform()
        End Select

        Return CompressFiles(sourceNames, archiveName, level, transform, overwrite, testData)
    End Function

    ''' <summary>
    ''' Does the real compression for every public overload. A Nothing transform stores bare file
    ''' names; otherwise the transform builds each entry name from the source path.
    ''' </summary>
    Private Shared Function CompressFiles(ByVal sourceNames() As String, _
                                          ByVal archiveName As String, _
                                          ByVal level As CompressionLevel, _
                                          ByVal transform As ZipNameTransform, _
                                          ByVal overwrite As Boolean, _
                                          ByVal testData As Boolean) As Boolean
        ' With overwrite False, CreateNew throws an IOException when archiveName exists; this
        ' is not turned into a False return. With overwrite, an old archive is held untouched
        ' until the new one is ready.
        Dim existed As Boolean = File.Exists(archiveName)
        Dim archiveStream As FileStream
        If overwrite Then
            archiveStream = File.Open(archiveName, FileMode.OpenOrCreate)
        Else
            archiveStream = File.Open(archiveName, FileMode.CreateNew)
        End If
        ' The archive is first built in a temp file and checked there, so the file at archiveName
        ' changes only after the whole run has passed.
        Dim tempFileName As String = Path.GetTempFileName()
        Dim zs As ZipOutputStream
        Try
            zs = New ZipOutputStream(File.Open(tempFileName, FileMode.Create))
        Catch
            File.Delete(tempFileName)
            Return False
        End Try
        ' The CompressionLevel value is used directly as the deflate level 0–9.
        zs.SetLevel(level)

        Dim currentEntry As ZipEntry
        Dim i As Integer = 0
        Dim fileName As String
        ' Any failure (a file that won't open, a copy error or a CRC mismatch) leaves the loop
        ' with i below sourceNames.Length, and that shortfall is what marks the run as failed
        ' below.
        While i < sourceNames.Length
            fileName = sourceNames(i)

            ' Open the file to read from.
            Dim inputStream As FileStream
            Try
                inputStream = File.OpenRead(fileName)
            Catch
                Exit While
            End Try

            ' Create a zip entry
            If transform Is Nothing Then
                ' With no transform only the file name is kept, so C:\a\x.txt and C:\b\x.txt both
                ' become entries named x.txt.
                currentEntry = New ZipEntry(Path.GetFileName(fileName))
            Else
                currentEntry = New ZipEntry(transform.TransformFile(fileName))
            End If
            Dim fi As New FileInfo(fileName)
            ' Write time and attributes are stored so that ExtractEntriesByIndex can restore them
            ' on the extracted files.
            currentEntry.DateTime = fi.LastWriteTime
            currentEntry.ExternalFileAttributes = fi.Attributes

            ' Add the zip entry to zip output stream.
            zs.PutNextEntry(currentEntry)

            ' Now write the file data through the Zip stream.
            Try
                CopyStream(inputStream, zs)
            Catch
                Exit While
            Finally
                zs.CloseEntry()
                inputStream.Close()
            End Try
            ' The source is read a second time and its CRC is compared with the one the zip stream
            ' set on the entry when it closed it; GetChecksum returns -1 on a read error, which
            ' never equals a CRC32 value, so that also ends the loop.
            If GetChecksum(fileName) <> currentEntry.Crc Then
                Exit While
            End If
            i += 1
        End While

        ' Closing finishes the central directory and frees the temp file, which VerifyArchive must
        ' open and File.Move must move.
        zs.Close()

        ' AndAlso makes the archive test run only once every file has been added; with an empty
        ' sourceNames, i is 0 and equals the length, so the result depends only on testing an
        ' empty archive.
        Dim success As Boolean = i = sourceNames.Length AndAlso VerifyArchive(tempFileName, testData)

        ' The placeholder is closed and deleted on both paths, so a failed run leaves no new
        ' file at archiveName. An old archive is replaced only on success.
        archiveStream.Close()
        ' File.Move fails if the target exists, so on success the placeholder (or the old archive
        ' it opened) is deleted first; on failure it is deleted only if this call created it.
        If success OrElse Not existed Then File.Delete(archiveName)
        If success Then
            File.Move(tempFileName, archiveName)
            Return True
        Else
            File.Delete(tempFileName)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Collects file paths depth first: the folder's own files, then each subfolder's. Only files
    ''' are tested for the Hidden flag, so hidden folders are still walked into.
    ''' </summary>
    Private Shared Function GetFiles(ByVal folder As String, ByVal recursive As Boolean, ByVal excludeHidden As Boolean) As String()
        Dim col As New StringCollection
        col.AddRange(Directory.GetFiles(folder))
        If recursive Then
            For Each subfolder As String In Directory.GetDirectories(folder)
                col.AddRange(GetFiles(subfolder, True, excludeHidden))
            Next
        End If
        If excludeHidden Then
            ' Walks backwards so that RemoveAt does not shift entries not yet checked.
            For i As Integer = col.Count - 1 To 0 Step -1
                If (New FileInfo(col.Item(i)).Attributes And FileAttributes.Hidden) = FileAttributes.Hidden Then col.RemoveAt(i)
            Next
        End If
        ' For an empty collection this is ReDim(-1), which yields a zero-length array and not
        ' Nothing.
        ReDim GetFiles(col.Count - 1)
        col.CopyTo(GetFiles, 0)
    End Function

    ''' <summary>
    ''' Moves up from the first file's folder until every other path starts with the candidate. For
    ''' C:\a\b\x.txt and C:\a\c\y.txt, root starts as C:\a\b, becomes C:\a, and both names start
    ''' with it, so C:\a is returned. Reaching a drive root gives an empty string.
    ''' </summary>
    Private Shared Function GetCommonRoot(ByVal fileNames() As String) As String
        If fileNames.Length = 0 Then Return String.Empty
        Dim root As String = Path.GetDirectoryName(fileNames(0))
        Dim success As Boolean = False
        Do Until success
            ' Stops once the candidate is the path root, leaving success False, so names are never
            ' cut at the drive level.
            If Path.GetPathRoot(root) = root Then Exit Do
            root = Path.GetDirectoryName(root)
            success = True
            For i As Integer = 1 To fileNames.Length - 1
                If Not fileNames(i).StartsWith(root) Then
                    success = False
                    Exit For
                End If
            Next
        Loop
        If success Then
            Return root
        Else
            Return String.Empty
        End If
    End Function

#End Region

#Region " Extract Entries "

    Public Shared Function ExtractEntryByName(ByVal archiveName As String, _
                                              ByVal entryName As String) As Boolean
        ' These short overloads extract into the archive's own folder, recreate relative paths,
        ' keep existing files and skip the CRC check.
        Return ExtractEntriesByName(archiveName, _
                                    Path.GetDirectoryName(archiveName), _
                                    New String() {entryName}, _
                                    PathType.Relative, _
                                    False, _
                                    False)
    End Function

    Public Shared Function ExtractEntryByName(ByVal archiveName As String, _
                                              ByVal destinationFolder As String, _
                                              ByVal entryName As String) As Boolean
        Return ExtractEntriesByName(archiveName, _
                                    destinationFolder, _
                                    New String() {entryName}, _
                                    PathType.Relative, _
                                    False, _
                                    False)
    End Function

    Public Shared Function ExtractEntryByName(ByVal archiveName As String, _
                                              ByVal destinationFolder As String, _
                                              ByVal entryName As String, _
                                              ByVal includePath As PathType, _
                                              ByVal overwrite As Boolean, _
                                              ByVal verify As Boolean) As Boolean
        Return ExtractEntriesByName(archiveName, _
                                    destinationFolder, _
                                    New String() {entryName}, _
                                    includePath, _
                                    overwrite, _
                                    verify)
    End Function

    Public Shared Function ExtractEntryByIndex(ByVal archiveName As String, _
                                               ByVal index As Integer) As Boolean
        Return ExtractEntriesByIndex(archiveName, _
                                     Path.GetDirectoryName(archiveName), _
                                     New Integer() {index}, _
                                     PathType.Relative, _
                                     False, _
                                     False)
    End Function

    Public Shared Function ExtractEntryByIndex(ByVal archiveName As String, _
                                               ByVal destinationFolder As String, _
                                               ByVal index As Integer) As Boolean
        Return ExtractEntriesByIndex(archiveName, _
                                     destinationFolder, _
                                     New Integer() {index}, _
                                     PathType.Relative, _
                                     False, _
                                     False)
    End Function

    Public Shared Function ExtractEntryByIndex(ByVal archiveName As String, _
                                               ByVal destinationFolder As String, _
                                               ByVal index As Integer, _
                                               ByVal includePath As PathType, _
                                               ByVal overwrite As Boolean, _
                                               ByVal verify As Boolean) As Boolean
        Return ExtractEntriesByIndex(archiveName, _
                                     destinationFolder, _
                                     New Integer() {index}, _
                                     includePath, _
                                     overwrite, _
                                     verify)
    End Function

    Public Shared Function ExtractEntriesByName(ByVal archiveName As String, _
                                                ByVal entryNames() As String) As Boolean
        Return ExtractEntriesByName(archiveName, _
                                    Path.GetDirectoryName(archiveName), _
                                    entryNames, _
                                    PathType.Relative, _
                                    False, _
                                    False)
    End Function

    Public Shared Function ExtractEntriesByName(ByVal archiveName As String, _
                                                ByVal destinationFolder As String, _
                                                ByVal entryNames() As String) As Boolean
        Return ExtractEntriesByName(archiveName, _
                                    destinationFolder, _
                                    entryNames, _
                                    PathType.Relative, _
                                    False, _
                                    False)
    End Function

    ''' <summary>
    ''' Resolves names to indices with a short-lived ZipFile, then hands them to
    ''' ExtractEntriesByIndex, so both routes share one staging and rollback path.
    ''' </summary>
    Public Shared Function ExtractEntriesByName(ByVal archiveName As String, _
                                                ByVal destinationFolder As String, _
                                                ByVal entryNames() As String, _
                                                ByVal includePath As PathType, _
                                                ByVal overwrite As Boolean, _
                                                ByVal verify As Boolean) As Boolean
        Dim zf As ZipFile
        Try
            zf = New ZipFile(archiveName)
        Catch
            Return False
        End Try
        ' With an empty entryNames the upper bound is -1, so indices is empty and the call below
        ' returns True without extracting anything.
        Dim indices(entryNames.GetUpperBound(0)) As Integer
        For i As Integer = 0 To entryNames.GetUpperBound(0)
            ' FindEntry ignores case here and returns -1 for a name it cannot find.
            indices(i) = zf.FindEntry(entryNames(i), True)
        Next
        ' Closed before delegating, as the by-index method opens the archive again itself.
        zf.Close()
        Return ExtractEntriesByIndex(archiveName, _
                                     destinationFolder, _
                                     indices, _
                                     includePath, _
                                     overwrite, _
                                     verify)
    End Function

    Public Shared Function ExtractEntriesByIndex(ByVal archiveName As String, _
                                                 ByVal indices() As Integer) As Boolean
        Return ExtractEntriesByIndex(archiveName, _
                                     Path.GetDirectoryName(archiveName), _
                                     indices, _
                                     PathType.Relative, _
                                     False, _
                                     False)
    End Function

    Public Shared Function ExtractEntriesByIndex(ByVal archiveName As String, _
                                                 ByVal destinationFolder As String, _
                                                 ByVal indices() As Integer) As Boolean
        Return ExtractEntriesByIndex(archiveName, _
                                     destinationFolder, _
                                     indices, _
                                     PathType.Relative, _
                                     False, _
                                     False)
    End Function

    ''' <summary>
    ''' Works in two phases: every requested entry is first copied to its own temp file and
    ''' optionally CRC-checked, and only if all of them succeed are they moved to their
    ''' destinations. A failure in either phase removes what was staged and moved and returns False.
    ''' </summary>
    Public Shared Function ExtractEntriesByIndex(ByVal archiveName As String, _
                                                 ByVal destinationFolder As String, _
                                                 ByVal indices() As Integer, _
                                                 ByVal includePath As PathType, _
                                                 ByVal overwrite As Boolean, _
                                                 ByVal verify As Boolean) As Boolean
        Dim zf As ZipFile
        Try
            zf = New ZipFile(archiveName)
        Catch
            Return False
        End Try

        Dim currentEntry As ZipEntry
        Dim i As Integer = 0
        ' Maps each temp file path (key) to its destination path (value); entries are added in
        ' index order, so Keys(i) later matches the i-th staged entry.
        Dim files As New NameValueCollection
        Dim originalPath As String
        Try
            While i < indices.Length
                currentEntry = zf.EntryByIndex(indices(i))
                ' For a destination of C:\out and an entry docs/a.txt, None gives C:\out\a.txt,
                ' Relative gives C:\out\docs\a.txt and Full gives C:\docs\a.txt.
                Select Case includePath
                    Case PathType.None
                        ' Zip entry names use forward slashes; they are turned into this
                        ' system's separator so the Path functions split them correctly.
                        originalPath = Path.Combine(destinationFolder, Path.GetFileName(currentEntry.Name.Replace("/"c, Path.DirectorySeparatorChar)))
                    Case PathType.Relative
                        originalPath = Path.Combine(destinationFolder, currentEntry.Name.Replace("/"c, Path.DirectorySeparatorChar))
                    Case PathType.Full
                        originalPath = Path.Combine(Path.GetPathRoot(destinationFolder), currentEntry.Name.Replace("/"c, Path.DirectorySeparatorChar))
                End Select
                ' With Full, paths are rebuilt from the drive root, so the containment check must
                ' be against that root and not the destination folder.
                Dim baseFolder As String
                If includePath = PathType.Full Then
                    baseFolder = Path.GetPathRoot(destinationFolder)
                Else
                    baseFolder = destinationFolder
                End If
                If Not IsInsideFolder(baseFolder, originalPath) Then
                    ' Abort if the entry would be placed outside the destination
                    Exit While
                End If
                ' Each entry is staged in its own temp file so that nothing at the destination is
                ' touched until every entry has been read.
                Dim resultFile As String = Path.GetTempFileName()
                Dim output As FileStream = File.Open(resultFile, FileMode.Create)
                Dim input As Stream = zf.GetInputStream(currentEntry)
                Try
                    CopyStream(input, output)
                Finally
                    input.Close()
                    output.Close()
                End Try
                If verify Then
                    ' Verify the data
                    If GetChecksum(resultFile) <> currentEntry.Crc Then
                        ' Abort if the file couldn't be verified
                        Exit While
                    End If
                End If
                ' Make sure date and attributes are kept
                File.SetLastWriteTime(resultFile, currentEntry.DateTime)
                ' Write time is set before attributes, because a ReadOnly attribute set first
                ' could block the later change.
                File.SetAttributes(resultFile, CType(currentEntry.ExternalFileAttributes, FileAttributes))
                files.Add(resultFile, originalPath)
                i += 1
            End While
        Catch
            ' An entry that cannot be read, such as a name that FindEntry did not find (-1),
            ' leaves i short, so the temp files are removed below and False is returned.
        Finally
            zf.Close()
        End Try

        ' Records only folders this call made, so a rollback removes them and leaves folders that
        ' already existed alone.
        Dim createdFolders As New StringCollection
        If i = indices.Length Then
            ' All files were verified, move them in to place
            i = 0
            ' An exception in any move stops the loop with i short, and the branch below then
            ' undoes the moves already made.
            Try
                While i < indices.Length
                    Dim resultFile As String = files.Keys(i)
                    ' Without overwrite, an existing destination is left untouched and its
                    ' temp file is not moved, yet the entry still counts as done. With overwrite
                    ' the old file waits beside the temp file until every move is done, so a
                    ' failure can put it back.
                    If File.Exists(files(resultFile)) And overwrite Then
                        File.Move(files(resultFile), resultFile & ".old")
                    End If
                    ' CreateDirectory also makes any missing parents, but only the deepest folder
                    ' is recorded for rollback.
                    If Not Directory.Exists(Path.GetDirectoryName(files(resultFile))) Then
                        Directory.CreateDirectory(Path.GetDirectoryName(files(resultFile)))
                        createdFolders.Add(Path.GetDirectoryName(files(resultFile)))
                    End If
                    ' A directory entry (a name ending in "/") only needs its folder, made above.
                    If files(resultFile).EndsWith(Path.DirectorySeparatorChar) Then
                        File.Delete(resultFile)
                    ElseIf Not File.Exists(files(resultFile)) Then
                        File.Move(resultFile, files(resultFile))
                    End If
                    i += 1
                End While
            Catch
            End Try
        End If

        If i = indices.Length Then
            ' All files were successfully verified and moved in to place
            For Each resultFile As String In files.Keys
                ' The replaced files, kept beside their temp files while moves were in progress,
                ' are dropped only once every move has worked.
                If File.Exists(resultFile & ".old") Then File.Delete(resultFile & ".old")
            Next
            Return True
        Else
            ' Verification failed on one of the files. Delete the verified files and any created folders and return false
            ' Delete created folders
            For Each fold As String In createdFolders
                ' Deleted recursively, so files moved into a folder this call created go with it.
                If Directory.Exists(fold) Then Directory.Delete(fold, True)
            Next
            ' Delete files that were extracted
            For Each resultFile As String In files.Keys
                ' An entry whose temp file still exists was never moved, so only the temp file is
                ' removed; otherwise the moved file at the destination is removed.
                If File.Exists(resultFile) Then
                    Try
                        File.Delete(resultFile)
                    Catch
                    End Try
                ElseIf File.Exists(files(resultFile)) Then
                    Try
                        File.Delete(files(resultFile))
                    Catch
                    End Try
                End If
                ' A destination replaced with overwrite gets its old file back.
                If File.Exists(resultFile & ".old") Then
                    Try
                        File.Move(resultFile & ".old", files(resultFile))
                    Catch
                    End Try
                End If
            Next
            ' Return false since verification failed
            Return False
        End If


    End Function

    Public Shared Function ExtractAllEntries(ByVal archiveName As String) As Boolean
        Return ExtractAllEntries(archiveName, _
                                 Path.GetDirectoryName(archiveName), _
                                 PathType.Relative, _
                                 False, _
                                 False)
    End Function

    Public Shared Function ExtractAllEntries(ByVal archiveName As String, _
                                             ByVal destinationFolder As String) As Boolean
        Return ExtractAllEntries(archiveName, _
                                 destinationFolder, _
                                 PathType.Relative, _
                                 False, _
                                 False)
    End Function

    Public Shared Function ExtractAllEntries(ByVal archiveName As String, _
                                             ByVal destinationFolder As String, _
                                             ByVal includePath As PathType, _
                                             ByVal overwrite As Boolean, _
                                             ByVal verify As Boolean) As Boolean
        Dim zf As ZipFile
        Try
            zf = New ZipFile(archiveName)
        Catch
            Return False
        End Try
        ' zf.Size is the number of entries, so indices becomes 0 to Size-1; an empty archive gives
        ' an empty array, and the extraction then returns True.
        Dim indices(zf.Size - 1) As Integer
        zf.Close()
        For i As Integer = 0 To indices.GetUpperBound(0)
            indices(i) = i
        Next
        Return ExtractEntriesByIndex(archiveName, _
                                     destinationFolder, _
                                     indices, _
                                     includePath, _
                                     overwrite, _
                                     verify)
    End Function

#End Region

#Region " Shared Functions "

    ''' <summary>
    ''' TestArchive with testData True also decompresses each entry and checks its CRC; with False
    ''' only the headers are checked. The ZipFile constructor is not in a Try, so an archive that
    ''' cannot be opened throws instead of returning False.
    ''' </summary>
    Public Shared Function VerifyArchive(ByVal archiveName As String, ByVal testData As Boolean) As Boolean
        Dim zf As New ZipFile(archiveName)
        VerifyArchive = zf.TestArchive(testData)
        zf.Close()
    End Function

    ''' <summary>
    ''' Resolves both paths to full form and checks that the file path starts with the folder path;
    ''' ..\ segments are resolved first, so C:\out\..\x.txt does not count as inside C:\out. An
    ''' empty folder means the current directory.
    ''' </summary>
    Private Shared Function IsInsideFolder(ByVal folder As String, ByVal fileName As String) As Boolean
        If fileName Is Nothing OrElse fileName.Length = 0 Then Return False
        Dim baseFull As String
        If folder Is Nothing OrElse folder.Length = 0 Then
            baseFull = Path.GetFullPath(".")
        Else
            baseFull = Path.GetFullPath(folder)
        End If
        ' The trailing separator stops a sibling such as C:\outside\x.txt matching the base
        ' C:\out.
        If Not baseFull.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            baseFull &= Path.DirectorySeparatorChar
        End If
        Dim fullName As String = Path.GetFullPath(fileName)
        Return fullName.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Copies in 128 KiB blocks (upper bound 131071) until Read returns 0; neither stream is closed
    ''' here, so callers close them.
    ''' </summary>
    Private Shared Sub CopyStream(ByVal input As Stream, ByVal output As Stream)
        Dim data(131071) As Byte
        Dim size As Integer
        size = input.Read(data, 0, data.Length)
        Do While size > 0
            output.Write(data, 0, size)
            size = input.Read(data, 0, data.Length)
        Loop
    End Sub

    ''' <summary>
    ''' Computes the CRC32 of a whole file in 128 KiB blocks so it can be compared with a ZipEntry's
    ''' Crc. A file that cannot be opened or read gives -1, outside the 0 to 4294967295 range of a
    ''' CRC32, so callers see it as a mismatch.
    ''' </summary>
    Private Shared Function GetChecksum(ByVal fileName As String) As Long
        Dim fs As FileStream
        Try
            fs = File.OpenRead(fileName)
        Catch
            Return -1
        End Try
        Dim crc As New Crc32
        Dim data(&H1FFFF) As Byte
        Dim size As Integer
        Try
            size = fs.Read(data, 0, data.Length)
            Do While size > 0
                crc.Update(New ArraySegment(Of Byte)(data, 0, size))
                size = fs.Read(data, 0, data.Length)
            Loop
            Return crc.Value
        Catch
            Return -1
        Finally
            fs.Close()
        End Try
    End Function

#End Region

End Class

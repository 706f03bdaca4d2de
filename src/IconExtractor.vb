''' <summary>
''' Scans the search folder and every folder under it for the files that match the patterns, and
''' writes their icons into the output folder: the icon groups of each .exe and .dll, and each .ico
''' file as it is. ExtractIcons runs on a thread of its own.
''' </summary>
Public Class IconExtractor
    Public Event On_Progress(ByVal folder As String, ByVal file As String, ByVal searchingForDupes As Boolean, ByVal folderX As Integer, ByVal folderY As Integer, ByVal totalIconsFound As Integer)
    Public Event On_Complete(ByVal intCount As Integer)
    Public Event LoadingCurrentIcons(ByVal current As Integer, ByVal total As Integer)

    Private mOwner As Form
    Private mSearchDir As String
    Private mOutputDir As String
    Private mNoDuplicates As Boolean
    Private mFilters() As String
    Private mKnownIcons As New HashSet(Of String)
    Private mCount As Integer

    Public Sub New(ByVal owner As Form, ByVal searchDir As String, ByVal outputDir As String, ByVal icon As Icon, ByVal noDuplicates As Boolean, ByVal filters() As String)
        mOwner = owner
        mSearchDir = searchDir
        mOutputDir = outputDir
        mNoDuplicates = noDuplicates
        mFilters = filters
    End Sub

    Public Sub ExtractIcons()
        Try
            If mNoDuplicates Then LoadCurrentIcons()

            Dim folders As New List(Of String)
            If Directory.Exists(mSearchDir) Then AddFolders(mSearchDir, folders)

            For i As Integer = 0 To folders.Count - 1
                RaiseEvent On_Progress(folders(i), "", False, i + 1, folders.Count, mCount)
                For Each filter As String In mFilters
                    For Each fileName As String In GetFiles(folders(i), filter)
                        RaiseEvent On_Progress(folders(i), Path.GetFileName(fileName), mNoDuplicates, i + 1, folders.Count, mCount)
                        ' A file that can't be read, or isn't what its name says, is passed over.
                        Try
                            If Path.GetExtension(fileName).ToLower() = ".ico" Then
                                SaveIcon(File.ReadAllBytes(fileName), Path.GetFileNameWithoutExtension(fileName))
                            Else
                                Dim icons As List(Of Byte()) = ReadIcons(fileName)
                                For n As Integer = 0 To icons.Count - 1
                                    SaveIcon(icons(n), Path.GetFileNameWithoutExtension(fileName) & "_" & (n + 1))
                                Next
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                Next
            Next

            RaiseEvent On_Complete(mCount)
        Catch ex As ThreadAbortException
            ' Stop: the run ends here, so that the thread's state becomes Stopped.
            Thread.ResetAbort()
        End Try
    End Sub

    ' The folder and every folder under it, in order. A folder that can't be read adds nothing under it.
    Private Sub AddFolders(ByVal folder As String, ByVal folders As List(Of String))
        folders.Add(folder)
        Try
            For Each subFolder As String In Directory.GetDirectories(folder)
                ' A link to a folder may point back up the tree.
                If (File.GetAttributes(subFolder) And FileAttributes.ReparsePoint) = 0 Then AddFolders(subFolder, folders)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetFiles(ByVal folder As String, ByVal filter As String) As String()
        Try
            Return Directory.GetFiles(folder, filter)
        Catch ex As Exception
            Return New String() {}
        End Try
    End Function

    ' The icons already in the output folder, for the duplicate check. Form1 shows the count on
    ' its own thread.
    Private Sub LoadCurrentIcons()
        If Not Directory.Exists(mOutputDir) Then Exit Sub
        Dim icons() As String = Directory.GetFiles(mOutputDir, "*.ico")
        For i As Integer = 0 To icons.Length - 1
            mOwner.Invoke(New Action(Of Integer, Integer)(AddressOf RaiseLoadingCurrentIcons), i + 1, icons.Length)
            Try
                mKnownIcons.Add(Fingerprint(File.ReadAllBytes(icons(i))))
            Catch ex As Exception
            End Try
        Next
    End Sub

    Private Sub RaiseLoadingCurrentIcons(ByVal current As Integer, ByVal total As Integer)
        RaiseEvent LoadingCurrentIcons(current, total)
    End Sub

    Private Shared Function Fingerprint(ByVal data() As Byte) As String
        Using hasher As MD5 = MD5.Create()
            Return Convert.ToBase64String(hasher.ComputeHash(data))
        End Using
    End Function

    ' Writes one icon into the output folder, under a name that no file there has yet, unless the
    ' duplicate check finds it there already.
    Private Sub SaveIcon(ByVal data() As Byte, ByVal name As String)
        If mNoDuplicates AndAlso Not mKnownIcons.Add(Fingerprint(data)) Then Exit Sub
        Directory.CreateDirectory(mOutputDir)
        Dim target As String = Path.Combine(mOutputDir, name & ".ico")
        Dim n As Integer = 1
        While File.Exists(target)
            n += 1
            target = Path.Combine(mOutputDir, name & " (" & n & ").ico")
        End While
        File.WriteAllBytes(target, data)
        mCount += 1
    End Sub

    ''' <summary>
    ''' Reads the icon groups (RT_GROUP_ICON) from the Win32 resources of a PE32 or PE32+ file, and
    ''' returns each as the bytes of an .ico file. A file that isn't a PE, or has no icons, gives none.
    ''' </summary>
    Private Shared Function ReadIcons(ByVal fileName As String) As List(Of Byte())
        Dim icons As New List(Of Byte())
        Using r As New BinaryReader(File.OpenRead(fileName))
            ' "MZ", and at &H3C the offset of "PE\0\0".
            If r.ReadUInt16() <> &H5A4D Then Return icons
            r.BaseStream.Position = &H3C
            Dim pe As Long = r.ReadUInt32()
            r.BaseStream.Position = pe
            If r.ReadUInt32() <> &H4550 Then Return icons
            r.BaseStream.Position = pe + 6
            Dim sectionCount As Integer = r.ReadUInt16()
            r.BaseStream.Position = pe + 20
            Dim sectionTable As Long = pe + 24 + r.ReadUInt16()

            ' The optional header's magic is &H10B for PE32 and &H20B for PE32+; its data
            ' directories start 96 or 112 bytes in, and the resource table is the third.
            r.BaseStream.Position = pe + 24
            Dim directories As Long = pe + 24 + If(r.ReadUInt16() = &H20B, 112, 96)
            r.BaseStream.Position = directories - 4
            If r.ReadUInt32() < 3 Then Return icons
            r.BaseStream.Position = directories + 16
            Dim rva As Long = r.ReadUInt32()
            If rva = 0 Then Return icons

            ' The section that holds the resources turns their addresses into file offsets.
            Dim root As Long = -1
            Dim delta As Long
            For i As Integer = 0 To sectionCount - 1
                r.BaseStream.Position = sectionTable + i * 40 + 8
                Dim virtualSize As Long = r.ReadUInt32()
                Dim address As Long = r.ReadUInt32()
                Dim rawSize As Long = r.ReadUInt32()
                Dim raw As Long = r.ReadUInt32()
                If rva >= address AndAlso rva < address + Math.Max(virtualSize, rawSize) Then
                    delta = raw - address
                    root = rva + delta
                End If
            Next
            If root < 0 Then Return icons

            ' Type 3 holds the images (RT_ICON), type 14 the groups that list them (RT_GROUP_ICON).
            Dim types As Dictionary(Of UInteger, Long) = ReadDirectory(r, root, 0)
            If Not types.ContainsKey(3UI) OrElse Not types.ContainsKey(14UI) Then Return icons
            Dim images As Dictionary(Of UInteger, Long) = ReadDirectory(r, root, types(3UI))

            For Each group As Long In ReadDirectory(r, root, types(14UI)).Values
                ' The group: 6 bytes, then 14 an image, whose last 2 are the image's ID. The .ico
                ' file takes the same first 8 bytes, then the image's size and offset.
                Dim dir() As Byte = ReadData(r, root, delta, group)
                Dim entries As New List(Of Integer)
                Dim data As New List(Of Byte())
                For i As Integer = 0 To BitConverter.ToUInt16(dir, 4) - 1
                    Dim id As UInteger = BitConverter.ToUInt16(dir, 6 + i * 14 + 12)
                    If images.ContainsKey(id) Then
                        entries.Add(6 + i * 14)
                        data.Add(ReadData(r, root, delta, images(id)))
                    End If
                Next
                If data.Count = 0 Then Continue For

                Using ico As New MemoryStream(), w As New BinaryWriter(ico)
                    w.Write(CUShort(0))
                    w.Write(CUShort(1))
                    w.Write(CUShort(data.Count))
                    Dim offset As Integer = 6 + 16 * data.Count
                    For i As Integer = 0 To data.Count - 1
                        w.Write(dir, entries(i), 8)
                        w.Write(data(i).Length)
                        w.Write(offset)
                        offset += data(i).Length
                    Next
                    For Each image As Byte() In data
                        w.Write(image)
                    Next
                    icons.Add(ico.ToArray())
                End Using
            Next
        End Using
        Return icons
    End Function

    ' The entries of a resource directory: each one's name or ID, and the offset from the start of
    ' the resources that it points to.
    Private Shared Function ReadDirectory(ByVal r As BinaryReader, ByVal root As Long, ByVal offset As Long) As Dictionary(Of UInteger, Long)
        Dim entries As New Dictionary(Of UInteger, Long)
        r.BaseStream.Position = root + offset + 12
        Dim count As Integer = CInt(r.ReadUInt16()) + r.ReadUInt16()
        For i As Integer = 1 To count
            Dim id As UInteger = r.ReadUInt32()
            entries(id) = r.ReadUInt32() And &H7FFFFFFFL
        Next
        Return entries
    End Function

    ' The bytes of a resource: the first language under its entry points to the data's address and size.
    Private Shared Function ReadData(ByVal r As BinaryReader, ByVal root As Long, ByVal delta As Long, ByVal entry As Long) As Byte()
        r.BaseStream.Position = root + ReadDirectory(r, root, entry).Values.First()
        Dim address As Long = r.ReadUInt32()
        Dim size As Integer = r.ReadInt32()
        r.BaseStream.Position = address + delta
        Return r.ReadBytes(size)
    End Function
End Class

''' <summary>
''' Each test drives Form1 as a user would. OnWindowThread runs the steps on a thread of their own,
''' WithForm opens the form, Extract clicks Start and pumps messages until fActiveScan clears, and
''' the test then reads the status text. Inputs are built in fresh temporary folders from the test
''' assembly itself, so an extracted icon can be compared with App.ico byte for byte. ToPE32Plus
''' derives a PE32+ copy so that both optional header layouts get read.
''' </summary>
Public Class ZenExtractorTests
    ' The test assembly is built with App.ico as its icon: a PE32 file with icons.
    Private Shared ReadOnly PeWithIcons As String = GetType(ZenExtractorTests).Assembly.Location
    Private Shared ReadOnly AppIcon As String = Path.Combine(Path.GetDirectoryName(PeWithIcons), "App.ico")

    <Fact>
    Public Sub StartShowsTheSavedFolders()
        Dim searchDir As String = NewFolder()
        Dim outputDir As String = NewFolder()
        ZenExtractor.My.MySettings.Default.SearchDir = searchDir
        ZenExtractor.My.MySettings.Default.OutputDir = outputDir
        ZenExtractor.My.MySettings.Default.Save()
        ' Saving and then reloading means the form can only show these folders if they really
        ' reached the stored settings.
        ZenExtractor.My.MySettings.Default.Reload()

        Dim shown() As String = Nothing
        OnWindowThread(Sub()
                           ' onIdle starts as Nothing so that the lambda can refer to itself and
                           ' unhook after its first call. Closing the form ends Main's message
                           ' loop, which lets the thread finish.
                           Dim onIdle As EventHandler = Nothing
                           onIdle = Sub()
                                        RemoveHandler Application.Idle, onIdle
                                        Dim form As Form1 = Application.OpenForms.OfType(Of Form1)().First()
                                        shown = {form.lblStatusMain.Text, form.txtSearch.Text, form.txtOutput.Text}
                                        form.Close()
                                    End Sub
                           AddHandler Application.Idle, onIdle
                           ' Main blocks in the message loop until the idle handler closes the
                           ' form.
                           ZenExtractor.My.MyApplication.Main(New String() {})
                       End Sub)
        Assert.Equal({"Ready", searchDir, outputDir}, shown)
    End Sub

    <Fact>
    Public Sub StartExtractsTheIcons()
        Dim search As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(search, "sub"))
        File.Copy(PeWithIcons, Path.Combine(search, "sub", "app.dll"))
        File.WriteAllBytes(Path.Combine(search, "app64.exe"), ToPE32Plus(File.ReadAllBytes(PeWithIcons)))
        File.Copy(AppIcon, Path.Combine(search, "app.ico"))
        File.WriteAllText(Path.Combine(search, "readme.txt"), "not scanned")
        ' The output folder does not exist yet; SaveIcon creates it on the first write.
        Dim output As String = Path.Combine(NewFolder(), "icons") & Path.DirectorySeparatorChar

        Dim status As String = Nothing
        WithForm(search, output, Sub(form) status = Extract(form))

        ' Three icons are expected: one each from the dll, the PE32+ exe and the .ico, and none
        ' from readme.txt.
        Assert.Equal("3 Icons Extracted", status)
        Dim icons() As String = Directory.GetFiles(output)
        Assert.Equal(3, icons.Length)
        For Each icon As String In icons
            Assert.Equal(File.ReadAllBytes(AppIcon), File.ReadAllBytes(icon))
        Next
    End Sub

    <Fact>
    Public Sub FilesWithoutIconsGiveNone()
        Dim search As String = NewFolder()
        ' This file fails the "MZ" check. cut.dll passes it but ends before &H3C, so its read
        ' throws, and the per-file catch passes it over.
        File.WriteAllText(Path.Combine(search, "notes.exe"), "not a PE")
        File.WriteAllText(Path.Combine(search, "cut.dll"), "MZ")
        ' This is a real PE that the test expects to give no icons.
        File.Copy(GetType(Form1).Assembly.Location, Path.Combine(search, "plain.exe"))

        WithForm(search, NewFolder(), Sub(form)
                                          Assert.Equal("0 Icons Extracted", Extract(form))
                                          ' For a search folder that does not exist, no folders
                                          ' are scanned, and the run still completes with 0.
                                          form.txtSearch.Text = Path.Combine(search, "missing")
                                          Assert.Equal("0 Icons Extracted", Extract(form))
                                      End Sub)
    End Sub

    <Fact>
    Public Sub DuplicateCheckPassesOverIconsAlreadyThere()
        Dim search As String = NewFolder()
        File.Copy(PeWithIcons, Path.Combine(search, "app.dll"))
        File.Copy(AppIcon, Path.Combine(search, "app.ico"))
        Dim output As String = NewFolder()

        WithForm(search, output, Sub(form)
                                     form.chkNoDuplicates.Checked = True
                                     ' app.dll and app.ico yield identical bytes, so the second
                                     ' one found is dropped by its fingerprint: 1 file.
                                     Assert.Equal("1 Icons Extracted", Extract(form))
                                     ' This run first loads the 1 file already in the output
                                     ' folder, so both icons are known: 0 files, and the label
                                     ' shows 1 of 1.
                                     Assert.Equal("0 Icons Extracted", Extract(form))
                                     Assert.Equal("Loading current icons: 1 of 1.", form.lblLoadingIcons.Text)
                                     form.chkNoDuplicates.Checked = False
                                     ' With the check off, both icons are written, under " (2)"
                                     ' names: 1 + 0 + 2 = 3 files.
                                     Assert.Equal("2 Icons Extracted", Extract(form))
                                 End Sub)
        Assert.Equal(3, Directory.GetFiles(output).Length)
    End Sub

    <Fact>
    Public Sub StopDuringAScanCancelsIt()
        Dim search As String = NewFolder()
        For i As Integer = 1 To 100
            File.Copy(PeWithIcons, Path.Combine(Directory.CreateDirectory(Path.Combine(search, "folder" & i)).FullName, "app.dll"))
        Next

        WithForm(search, NewFolder(), Sub(form)
                                          form.btnStart.PerformClick()
                                          ' Waiting for Label2 to fill makes the second click land
                                          ' while the scan runs, not before it starts.
                                          While form.Label2.Text = ""
                                              Application.DoEvents()
                                          End While
                                          form.btnStart.PerformClick()
                                          Assert.Equal("Extraction Canceled", form.lblStatusMain.Text)
                                          Assert.Equal("Start", form.btnStart.Text)
                                          ' A new run counts from zero, and without the duplicate
                                          ' check all 100 icons are written again, whatever the
                                          ' canceled run left.
                                          Assert.Equal("100 Icons Extracted", Extract(form))
                                      End Sub)
    End Sub

    ' Opens Form1 with the output folder saved in the settings and picks the search folder, then
    ' runs the steps and closes it.
    Private Shared Sub WithForm(ByVal searchDir As String, ByVal outputDir As String, ByVal steps As Action(Of Form1))
        OnWindowThread(Sub()
                           ZenExtractor.My.MySettings.Default.OutputDir = outputDir
                           Dim form As New Form1()
                           form.Show()
                           form.txtSearch.Text = searchDir
                           steps(form)
                           form.Close()
                       End Sub)
    End Sub

    ' Clicks Start and waits for the run to end.
    Private Shared Function Extract(ByVal form As Form1) As String
        form.btnStart.PerformClick()
        ' Pumping messages lets the worker's mOwner.Invoke calls run on this thread; a plain wait
        ' would leave the worker blocked on them.
        While fActiveScan
            Application.DoEvents()
        End While
        Return form.lblStatusMain.Text
    End Function

    ' Runs the steps as a window's thread does, and fails when they hang.
    Private Shared Sub OnWindowThread(ByVal steps As Action)
        Dim failure As Exception = Nothing
        ' An exception on another thread would not fail the test, so it is kept and rethrown on
        ' the test's own thread.
        Dim windowThread As New Thread(Sub()
                                           Try
                                               steps()
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                       End Sub)
        ' As a background thread, a hung window cannot keep the test process alive after the
        ' timeout.
        windowThread.IsBackground = True
        windowThread.Start()
        Assert.True(windowThread.Join(TimeSpan.FromMinutes(1)), "the window hangs")
        If failure IsNot Nothing Then Throw failure
    End Sub

    Private Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    ' The same PE32 file as a PE32+: the optional header's magic set to &H20B, and 16 bytes put
    ' before its data directories, where PE32+ has wider fields. They are taken from the padding
    ' before the first section, so that the sections stay where they are.
    Private Shared Function ToPE32Plus(ByVal pe32() As Byte) As Byte()
        Dim pe As Integer = BitConverter.ToInt32(pe32, &H3C)
        ' The section table follows a 224-byte PE32 optional header; the first entry's
        ' PointerToRawData sits 20 bytes in.
        Dim firstSection As Integer = BitConverter.ToInt32(pe32, pe + 24 + 224 + 20)
        Dim bytes As New List(Of Byte)(pe32)
        bytes.RemoveRange(firstSection - 16, 16)
        ' The 16 bytes go in right before NumberOfRvaAndSizes, which is at 92 in PE32. That moves
        ' the count from 92 to 108 and the directories from 96 to 112, the PE32+ offsets ReadIcons
        ' uses.
        bytes.InsertRange(pe + 24 + 92, New Byte(15) {})
        ' SizeOfOptionalHeader grows to 240, so pe + 24 + 240 still finds the unmoved section
        ' table.
        bytes(pe + 20) = 224 + 16
        ' These two bytes are the magic, little-endian: 0B 02 gives &H20B.
        bytes(pe + 24) = &HB
        bytes(pe + 25) = 2
        Return bytes.ToArray()
    End Function
End Class

' Drives an icon extraction run from a window. The start button builds an IconExtractor from the
' search folder, the output folder in destDir, the no-duplicates checkbox and the patterns in
' strFilter, then runs its ExtractIcons on a background thread. The extractor's progress,
' completion and loading events come back into UpdateUI, Completed and LoadingCurrentIcons, and
' the first two re-invoke themselves on the UI thread before touching controls. The shared
' fActiveScan flag decides whether the button starts or stops a run and whether the clock keeps
' counting. Folder choices persist in My.Settings and are restored on load, and the menu items
' open web pages through the shell.
Imports System.Drawing.Icon
Imports System.Threading.Thread
Imports System.ComponentModel
Imports System.Threading
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports System.Diagnostics
Imports System.Drawing.Imaging

Public Class Form1
    ''' <summary>
    ''' Elapsed-time clock, reset to midnight at each start so its time of day reads as the
    ''' duration; after 65 ticks it shows 00:01:05.
    ''' </summary>
    Dim t As DateTime
    ''' <summary>
    ''' Output folder handed to each new extractor; it is read when Start is pressed, so choosing
    ''' another folder mid-run only affects the next run.
    ''' </summary>
    Dim destDir As String
    Dim strFilter() As String = {"*.dll", "*.exe", "*.ico"}
    ''' <summary>
    ''' Worker thread of the current or last run; it stays Nothing until the first Start, which is
    ''' why Form1_Closing checks it before waiting.
    ''' </summary>
    Dim th As Thread

    ''' <summary>
    ''' Toggles on fActiveScan: when idle it starts a run, otherwise it aborts the worker and waits
    ''' for it to reach Stopped before resetting every status control.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        'If we aren't currently scanning
        If Not fActiveScan = True Then
            lblStatusMain.Text = "Now Scanning..."
            fActiveScan = True 'Set now scanning flag true

            Dim x As New IconExtractor(Me, txtSearch.Text, destDir, _
            Me.Icon, chkNoDuplicates.Checked, strFilter)
            ' Handlers are attached before the thread starts so the worker's first events already
            ' have a receiver.
            AddHandler x.On_Progress, AddressOf UpdateUI
            AddHandler x.On_Complete, AddressOf Completed
            AddHandler x.LoadingCurrentIcons, AddressOf LoadingCurrentIcons

            ' ExtractIcons runs off the UI thread to keep the window responsive, so the
            ' extractor's events are raised on this worker thread.
            th = New Thread(AddressOf x.ExtractIcons) 'Thread out the work
            th.Start() 'and start it
            ' Locked while running because its value was already passed to the extractor and
            ' changing it would have no effect.
            chkNoDuplicates.Enabled = False
            btnStart.Text = "Stop" 'change text
            Application.DoEvents()

            'Start clock timer
            t = #12:00:00 AM#
            Timer1.Enabled = True
        Else

            Application.DoEvents()

            th.Abort()

            ' Polls every 250 ms; the UI thread stays in this loop until the worker has fully
            ' stopped.
            While th.ThreadState <> Threading.ThreadState.Stopped
                System.Threading.Thread.Sleep(250)
            End While

            lblStatusMain.Text = "Extraction Canceled"
            lblProgress.Text = ""
            lblPercent.Text = "0%"
            lblFile.Text = ""
            Label2.Text = ""
            lblFolder.Text = ""
            fActiveScan = False
            Timer1.Enabled = False
            btnStart.Enabled = True
            chkNoDuplicates.Enabled = True
            btnStart.Text = "Start" 'change text
            ' Leaves the bar full after a cancel, the same layout Completed uses.
            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 100
        End If

    End Sub

    Delegate Sub SetTextCallback(ByVal folder As String, ByVal file As String, ByVal searchingForDupes As Boolean, ByVal folderX As Integer, ByVal folderY As Integer, ByVal totalIconsFound As Integer)
    ''' <summary>
    ''' Progress handler: folderX of folderY gives the bar position and percent, totalIconsFound the
    ''' running count, and searchingForDupes chooses the status line.
    ''' </summary>
    Private Sub UpdateUI(ByVal folder As String, ByVal file As String, ByVal searchingForDupes As Boolean, ByVal folderX As Integer, ByVal folderY As Integer, ByVal totalIconsFound As Integer)

        Dim intPercent As Integer

        If Me.lblFile.InvokeRequired Then
            'It's on a different thread, so call this sub again on the correct thread
            Dim d As New SetTextCallback(AddressOf UpdateUI)
            ' Invoke blocks the worker until the UI thread has run this same method with the same
            ' six arguments, which then takes the Else branch.
            Me.Invoke(d, New Object() {folder, file, searchingForDupes, folderX, folderY, totalIconsFound})
        Else

            ' Empty names get placeholder text so the labels never go blank between folders.
            If folder = "" Then
                folder = "Scanning Next Folder..."
            End If

            If file = "" Then
                file = "Scanning File List..."
            End If

            lblFolder.Text = folder
            lblFile.Text = file

            If searchingForDupes Then
                lblProgress.Text = "Scanning for duplicates..."
            Else
                lblProgress.Text = ""
            End If

            'Try obtaining percent
            Try
                ' Dividing by folderY gives a Double, e.g. 3 of 8 is 0.375, times 100 is 37.5,
                ' which CInt rounds to 38; when folderY is 0 the result is not a number, CInt
                ' throws, and the catch leaves the old percent.
                intPercent = CInt((folderX / folderY) * 100)
                lblPercent.Text = intPercent & "%"
            Catch

            End Try

            ' Maximum is set before Value so the new value is checked against the new range.
            ProgressBar1.Maximum = folderY
            ProgressBar1.Value = folderX
            Label2.Text = totalIconsFound & " Icons Found"

            Application.DoEvents()
        End If


    End Sub


    Delegate Sub SetCompletedCallback(ByVal intCount As Integer)
    ''' <summary>
    ''' Completion handler: marshals to the UI thread the same way as UpdateUI, shows intCount as
    ''' the total and clears fActiveScan so the button starts again.
    ''' </summary>
    Private Sub Completed(ByVal intCount As Integer)
        If Me.lblFile.InvokeRequired Then
            'It's on a different thread, so call this sub again on the correct thread
            Dim d As New SetCompletedCallback(AddressOf Completed)
            Me.Invoke(d, New Object() {intCount})
        Else
            lblFile.Text = ""
            lblFolder.Text = ""
            lblProgress.Text = ""
            lblPercent.Text = "100%"
            Label2.Text = ""
            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 100
            Label2.Text = intCount & " Icons Found & Extracted"
            lblStatusMain.Text = intCount & " Icons Extracted"
            Timer1.Enabled = False
            btnStart.Enabled = True
            chkNoDuplicates.Enabled = True
            fActiveScan = False
            btnStart.Text = "Start" 'change text
        End If
    End Sub

    Private Sub ClearUI()
        lblFile.Text = ""
        lblFolder.Text = ""
        lblProgress.Text = ""
        lblPercent.Text = ""
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ClearUI()

        hParent = Me.Handle

        ' Default output folder, replaced below only when the saved OutputDir setting is not
        ' empty.
        destDir = "C:\IconExportBin\"

        If My.Settings.SearchDir <> "" Then txtSearch.Text = My.Settings.SearchDir
        If My.Settings.OutputDir <> "" Then
            txtOutput.Text = My.Settings.OutputDir
            destDir = txtOutput.Text
        End If

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Shows load progress, e.g. current 3 and total 10 display "Loading current icons: 3 of 10.".
    ''' </summary>
    Private Sub LoadingCurrentIcons(ByVal current As Integer, ByVal total As Integer)
        lblLoadingIcons.Text = "Loading current icons: " & current & " of " & total & "."
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' When fActiveScan is false the timer is disabled, but this tick still adds its second and
    ''' updates the display.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'If not scanning, stop clock
        If fActiveScan = False Then Timer1.Enabled = False
        t = t.AddSeconds(1) 'Add one second
        lblTime.Text = t.TimeOfDay.ToString 'Display it
        Application.DoEvents()
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try


            'If th is currently running, halt it
            Cursor = Cursors.WaitCursor
            ' Waits only if a run was ever started; the loop keeps the form open until the worker
            ' has stopped.
            If th Is Nothing = False Then
                If Not th.ThreadState = Threading.ThreadState.Stopped Then
                    th.Abort()
                End If

                'Ensure that the thread will halt before form is closed
                'in order to avoid problems with file not being found
                Do Until th.ThreadState = Threading.ThreadState.Stopped
                    Try
                        System.Threading.Thread.Sleep(100)
                    Catch ex As Exception

                    End Try
                Loop
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFile.Click

    End Sub

    ''' <summary>
    ''' Saves the chosen search folder at once so Form1_Load restores it on the next launch; a
    ''' canceled dialog changes nothing.
    ''' </summary>
    Private Sub btnSelectSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectSearch.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtSearch.Text = FolderBrowserDialog1.SelectedPath
            My.Settings.SearchDir = txtSearch.Text
            My.Settings.Save()
        End If

    End Sub

    ''' <summary>
    ''' Also updates destDir, so the next Start uses this folder without a restart.
    ''' </summary>
    Private Sub btnSelectOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectOutput.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtOutput.Text = FolderBrowserDialog1.SelectedPath
            destDir = txtOutput.Text
            My.Settings.OutputDir = txtOutput.Text
            My.Settings.Save()
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    Private Sub ComputersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComputersToolStripMenuItem.Click
        LaunchZRCat("computing")
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Builds the address from a fixed base with sCat as its last path segment, e.g. "money"
    ''' becomes the base plus "money/"; UseShellExecute lets the shell open the address with its
    ''' default handler.
    ''' </summary>
    Public Sub LaunchZRCat(ByVal sCat As String)
        Dim psi As ProcessStartInfo
        psi = New ProcessStartInfo()
        psi.Verb = "open"
        psi.WindowStyle = ProcessWindowStyle.Hidden 'Works only with ShellExecute = true
        psi.FileName = "http://www.evtevio.example/" & sCat & "/"
        psi.UseShellExecute = True
        Process.Start(psi)
    End Sub

    Private Sub MoneyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoneyToolStripMenuItem.Click
        LaunchZRCat("money")
    End Sub

    Private Sub MarketingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarketingToolStripMenuItem.Click
        LaunchZRCat("marketing")
    End Sub

    Private Sub HomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeToolStripMenuItem.Click
        LaunchZRCat("home")
    End Sub

    Private Sub HealthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HealthToolStripMenuItem.Click
        LaunchZRCat("health")
    End Sub

    Private Sub EntertainmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntertainmentToolStripMenuItem.Click
        LaunchZRCat("fun")
    End Sub

    Private Sub SportsAndRecreationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SportsAndRecreationToolStripMenuItem.Click
        LaunchZRCat("sports")
    End Sub

    Private Sub SocietyAndCultureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SocietyAndCultureToolStripMenuItem.Click
        LaunchZRCat("society")
    End Sub

    Private Sub BusinessToBusinessToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BusinessToBusinessToolStripMenuItem.Click
        LaunchZRCat("businesstobusiness")
    End Sub

    ''' <summary>
    ''' Opens the same base address as LaunchZRCat, with no category segment.
    ''' </summary>
    Private Sub Copyright2007EvteVioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copyright2007EvteVioToolStripMenuItem.Click
        Dim psi As ProcessStartInfo
        psi = New ProcessStartInfo()
        psi.Verb = "open"
        psi.WindowStyle = ProcessWindowStyle.Hidden 'Works only with ShellExecute = true
        psi.FileName = "http://www.evtevio.example/"
        psi.UseShellExecute = True
        Process.Start(psi)
    End Sub
End Class

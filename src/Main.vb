' Runs the main window of a Windows update downloader. On load it makes sure a fixed update
' service ID is registered with automatic updates, which needs administrator rights. Menu handlers
' fill a shared update list through the Updates class, often after a modal UpdateScan dialog, and
' that list is shown in MainDataGridView. A background thread downloads the checked rows into the
' folder shown in ToolStripLocation and marks each finished row by colour; the shared cancellation
' flag stops it. Further handlers unpack driver and cabinet files with external tools, and export
' or import the list as a semicolon-separated file.
Imports System.IO
Imports System.Threading


Public Class Main

    ''' <summary>
    ''' Set by the cancel and closing handlers and polled by the download thread once per byte;
    ''' ToolStripDownload_Click clears it before each new run.
    ''' </summary>
    Private cancellation As Boolean = False
    ''' <summary>
    ''' The running download thread, or Nothing before the first download; the cancel and closing
    ''' handlers test IsAlive before waiting on it.
    ''' </summary>
    Private _Thread As Thread


    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The download folder starts as the process's working directory, and UpdatesDownload reads
        ' its path back from this label.
        ToolStripLocation.Text = My.Computer.FileSystem.CurrentDirectory


        Dim wu As New WUApiLib.UpdateSession
        Dim usm As WUApiLib.UpdateServiceManager = CType(wu, WUApiLib.IUpdateSession3).CreateUpdateServiceManager()
        Dim servicelist As New List(Of String)

        ' Collects the ID of every service the update agent already knows, so the Contains test
        ' below can be made before any registration query.
        For counter As Integer = 0 To usm.Services.Count - 1
            servicelist.Add(usm.Services(counter).ServiceID)
        Next

        ' OrElse matters here: QueryServiceRegistration runs only when the ID is already in the
        ' list. An unknown ID never reaches the query and goes straight to the add branch.
        If Not servicelist.Contains("7971f918-a847-4430-9279-4a52d1efe18d") OrElse usm.QueryServiceRegistration("7971f918-a847-4430-9279-4a52d1efe18d").Service.IsRegisteredWithAU = False Then
            If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) Then
                ' Adding the service and registering it with automatic updates are two separate
                ' calls. Both run only for an administrator, and a non-admin gets only a status
                ' message.
                usm.AddService2("7971f918-a847-4430-9279-4a52d1efe18d", 7, "")
                usm.RegisterServiceWithAU("7971f918-a847-4430-9279-4a52d1efe18d")
                ToolStripLabel2.Text = "Microsoft Update Service added."
            Else
                ToolStripLabel2.Text = "You must have administrator privileges to enable Microsoft Update Service."
            End If
        Else
            ToolStripLabel2.Text = "Microsoft Update Service enabled."
        End If
  
    End Sub

    Private Sub Main_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancellation and closing share one sequence. The flag is set, then the thread is polled
        ' until it ends, so the window is not disposed while the thread still touches its
        ' controls.
        ToolStripLabel2.Text = "Please wait. Cancellation pending"
        cancellation = True
        While (Not _Thread Is Nothing) AndAlso _Thread.IsAlive
            Application.DoEvents()
            ' A bounded wait of 100 ms keeps returning to DoEvents, so the thread's Invoke calls
            ' are still served while the form waits for it.
            _Thread.Join(100)
        End While
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Runs on a worker thread started by ToolStripDownload_Click. It takes two passes over the
    ''' grid with the same selection test: the first counts files and bytes, and the second
    ''' downloads them.
    ''' </summary>
    Private Sub UpdatesDownload()
        CheckForIllegalCrossThreadCalls = False

        ' Captured by the UI lambdas below, so the status text shows the file currently being
        ' fetched.
        Dim filename As String = String.Empty
        Dim counter As Long = 0
        Dim downloadlist As Long = 0
        Dim cumulative As Long = 0 'current download
        Dim cumulativetotal As Long = 0 'total download bytes
        ' Bytes downloaded across all files so far. Together with cumulativetotal it drives the
        ' overall bar, ToolStripProgressBar2.
        Dim totaldownloadedbytes As Long = 0

        For i As Integer = 0 To MainDataGridView.Rows.Count - 1
            ' Column 0 holds the check box. Column 7 is the file name and column 6 the listed size
            ' in bytes, which is summed to give the overall total.
            If CBool(MainDataGridView(0, i).Value) = True Then
                ' A checked row is fetched when its file is missing or the row is not light green.
                ' A file that exists but has another colour, such as orange, is fetched again.
                If Not File.Exists(ToolStripLocation.Text & "\" & MainDataGridView(7, i).Value.ToString) OrElse MainDataGridView.Rows(i).DefaultCellStyle.BackColor <> Color.LightGreen Then
                    downloadlist += 1
                    cumulativetotal += CLng(MainDataGridView(6, i).Value)
                End If
            End If
        Next


        For i As Integer = 0 To MainDataGridView.Rows.Count - 1
            ' The target path is the chosen folder plus the name from column 7. IsInsideFolder
            ' checks it before any request is made.
            Dim filepath As String = ToolStripLocation.Text & "\" & MainDataGridView(7, i).Value.ToString
            Dim folder As String = ToolStripLocation.Text
            Dim failed As Boolean = False
            If CBool(MainDataGridView(0, i).Value) = True Then
                If Not File.Exists(filepath) OrElse MainDataGridView.Rows(i).DefaultCellStyle.BackColor <> Color.LightGreen Then
                    ' Selects the row and scrolls it into view so the user can see which update is
                    ' in progress.
                    OnUiThread(Sub()
                        MainDataGridView.Rows(i).Selected = True
                        If MainDataGridView.Rows(i).Displayed = False Then MainDataGridView.FirstDisplayedScrollingRowIndex = MainDataGridView.Rows(i).Index
                    End Sub)

                    filename = MainDataGridView(7, i).Value.ToString
                    ' counter is the 1-based number of the current file among the downloadlist
                    ' files counted in the first pass.
                    counter += 1
                    Dim url As String = MainDataGridView(8, i).Value.ToString
                    Dim response As System.Net.WebResponse = Nothing
                    Dim target As FileStream = Nothing

                    Try
                        ' A name that resolves outside the folder, for example one containing
                        ' "..\", is thrown as an IOException. The Catch below reports it and
                        ' treats the row as failed.
                        If Not IsInsideFolder(folder, filepath) Then
                            Throw New IOException("Invalid file name: " & filename)
                        End If

                        If Not (Directory.Exists(folder)) Then
                            Directory.CreateDirectory(folder)
                        End If

                        Dim req As System.Net.WebRequest
                        Dim responseStream As Stream
                        Dim reader As BinaryReader

                        req = System.Net.WebRequest.Create(url)
                        response = req.GetResponse()
                        responseStream = response.GetResponseStream()
                        ' Buffered, because Mono reads a response stream slowly byte by byte.
                        reader = New BinaryReader(New BufferedStream(responseStream))
                        ' FileMode.Create overwrites any earlier copy, including a partial file
                        ' from a run that failed.
                        target = New FileStream(filepath, FileMode.Create)


                        OnUiThread(Sub()
                            ' Long names are shortened to 59 characters plus "...", which keeps
                            ' the name part at 62 characters. A 63-character name is cut, and one
                            ' of 62 or fewer is shown whole.
                            If filename.Length > 62 Then
                                ToolStripLabel2.Text = "Downloading " & filename.Substring(0, 59) & "...  (" & counter & "/" & downloadlist & ")"
                            Else
                                ToolStripLabel2.Text = "Downloading " & filename & "  (" & counter & "/" & downloadlist & ")"
                            End If
                        End Sub)

                        ' Copies exactly ContentLength bytes, one at a time, so the flag is
                        ' checked before every byte. A response with no positive length copies
                        ' nothing.
                        For total As Long = 1 To response.ContentLength
                            ' On cancel, the partial file is closed and deleted and the thread
                            ' exits at once. This skips the final re-enable block, so the cancel
                            ' handler restores the controls itself.
                            If cancellation = True Then
                                target.Flush()
                                target.Close()
                                response.Close()
                                My.Computer.FileSystem.DeleteFile(target.Name)
                                OnUiThread(Sub()
                                    ToolStripProgressBar1.Value = 0
                                End Sub)
                                Exit Sub
                            End If
                            ' Example: with 1000 bytes already done in earlier files and byte 250
                            ' of this one, the overall count is 1250.
                            totaldownloadedbytes = cumulative + total
                            target.WriteByte(reader.ReadByte())
                            ' Only a byte that moves a bar goes to the UI thread; setting a bar to
                            ' its current value does nothing anyway.
                            If CInt(100.0 / response.ContentLength * total) <> ToolStripProgressBar1.Value OrElse (cumulativetotal <> 0 AndAlso Math.Min(CInt(100.0 / cumulativetotal * totaldownloadedbytes), 100) <> ToolStripProgressBar2.Value) Then
                                OnUiThread(Sub()
                                    If cumulativetotal <> 0 Then
                                        Dim percentage As Integer = CInt(100.0 / cumulativetotal * totaldownloadedbytes)
                                        ' Files larger than listed take the overall bar past 100;
                                        ' it then stays full.
                                        If percentage > 100 Then
                                            percentage = 100
                                        End If
                                        ToolStripProgressBar2.Value = percentage
                                    End If
                                    ToolStripProgressBar1.Value = CInt(100.0 / response.ContentLength * total)
                                End Sub)
                            End If
                        Next

                        ' Carries this file's final byte count forward as the base for the next
                        ' file's overall progress.
                        cumulative = totaldownloadedbytes
                        OnUiThread(Sub()
                            ' The header shows the files still to fetch over the grid's row count,
                            ' and the bytes still to fetch formatted by Updates.GetFileSize.
                            If cumulativetotal <> 0 Then MainDataGridView.Columns(7).HeaderText = "Updates: " & downloadlist - counter & "/" & MainDataGridView.Rows.Count & "   (" & Updates.GetFileSize(cumulativetotal - totaldownloadedbytes) & ")"
                        End Sub)
                        ' The stream is flushed and closed before the response, and only on
                        ' success. The Catch path closes both without flushing.
                        target.Flush()
                        target.Close()
                        response.Close()
                    Catch ex As Exception
                        ' A failed download releases its partial file and leaves the row's colour
                        ' as it was, so the next run fetches it again.
                        If target IsNot Nothing Then target.Close()
                        If response IsNot Nothing Then response.Close()
                        failed = True
                        ' The error is shown and the loop goes on with the next row, so one
                        ' failure does not stop the batch.
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                ' Runs for every checked row, whether it was fetched now, skipped as present or
                ' failed. The row is unchecked, and its colour, set unless it failed, decides
                ' whether the next run skips it.
                OnUiThread(Sub()
                    MainDataGridView(0, i).Value = False
                    ' Under the "Superseded" filter a finished row turns orange, and otherwise
                    ' light green. Only light green makes the next run skip the row, so orange
                    ' rows are fetched again.
                    If Not failed AndAlso FilterToolStripMenuItem.Tag Is "Superseded" Then
                        MainDataGridView.Rows(i).DefaultCellStyle.BackColor = Color.Orange
                    ElseIf Not failed Then
                        MainDataGridView.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                    End If
                End Sub)
            End If
        Next

        ' Reached only when the loop finishes without cancelling. It re-enables the controls that
        ' ToolStripDownload_Click disabled and resets both bars.
        OnUiThread(Sub()
            MainDataGridView.Enabled = True
            ToolStripMenu.Enabled = True
            ToolStripSearchUpdates.Enabled = True
            ToolStripBrowse.Enabled = True
            ToolStripCancel.Enabled = False
            ToolStripProgressBar1.Value = 0
            ToolStripProgressBar2.Value = 0
            ToolStripLabel2.Text = "Ready"
        End Sub)

    End Sub

    ''' <summary>
    ''' Runs a change of the controls on the thread that owns them. The download thread changes
    ''' them through it, because Mono's controls break when another thread changes them; the
    ''' waits in the cancel and closing handlers let it through while they poll the thread.
    ''' </summary>
    Private Sub OnUiThread(ByVal action As MethodInvoker)
        ' Invoke blocks the calling thread until the action has run on the UI thread. The UI
        ' thread must therefore keep pumping messages while it waits for the download thread.
        Me.Invoke(action)
    End Sub

    ''' <summary>
    ''' True only when filepath resolves to a path strictly below folder.
    ''' </summary>
    Private Function IsInsideFolder(ByVal folder As String, ByVal filepath As String) As Boolean
        ' Trimming and then appending gives exactly one trailing separator. Example: "C:\dl"
        ' becomes "C:\dl\", so "C:\dl2\x.cab" does not match it by prefix.
        Dim basePath As String = Path.GetFullPath(folder & "\").TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim fullPath As String = Path.GetFullPath(filepath)
        ' The prefix test ignores case, as Windows paths do. The length test rejects the folder
        ' itself, for example an empty file name that resolves to "C:\dl\".
        Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) AndAlso fullPath.Length > basePath.Length
    End Function

#Region "ToolStripMenu"

    Private Sub AllUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllUpdatesToolStripMenuItem.Click
        ' These handlers differ only in the filter name they pass to Updates.ListUpdates, which
        ' redraws the grid from the shared list.
        Updates.ListUpdates("All Updates", "")
    End Sub

    Private Sub CabinetFilescabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CabinetFilescabToolStripMenuItem.Click
        Updates.ListUpdates("Cabinet Files", "")
    End Sub

    Private Sub ExecutableFilesexeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecutableFilesexeToolStripMenuItem.Click
        Updates.ListUpdates("Executable Files", "")
    End Sub

    Private Sub DownloadedUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadedUpdatesToolStripMenuItem.Click
        Updates.ListUpdates("Downloaded Updates", "")
    End Sub

    Private Sub BrokenUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrokenUpdatesToolStripMenuItem.Click
        Updates.ListUpdates("Broken Updates", "")
    End Sub

    Private Sub SearchToolStripTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripTextBox.TextChanged
        ' Each keystroke in the search box relists the grid under the "SearchTool" filter.
        Updates.ListUpdates("SearchTool", "")
    End Sub

    Private Sub DownloadLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadLinksToolStripMenuItem.Click
        Updates.ExportDownloadLinks()
    End Sub

    Private Sub SupersededToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupersededToolStripMenuItem.Click

        ToolStripLabel2.Text = "Please Wait. This will take a while ..."

        ' The dialog receives a list of a search-criteria string and a Boolean through its Tag.
        ' The Tag is set before the modal ShowDialog, so the input is ready when the dialog opens.
        UpdateScan.Tag = New List(Of Object)(New Object() {"IsInstalled=0 or IsInstalled=1", True})
        UpdateScan.ShowDialog()
        ' This Tag is read by UpdatesDownload to pick orange instead of light green for finished
        ' rows.
        FilterToolStripMenuItem.Tag = "Superseded"
        ' This handler passes "export" and does not relist the grid afterwards, unlike the
        ' superseded search handler below.
        Updates.SupersededUpdates("export")



        ToolStripLabel2.Text = "Ready"
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Info.ShowDialog()
    End Sub

#End Region

#Region "ToolStripSearchUpdates"

    Private Sub WindowsUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowsUpdateToolStripMenuItem.Click

        ToolStripLabel2.Text = "Please Wait. This will take a while ..."

        ' Each search handler follows the same order: scan with its own criteria, reset the filter
        ' tag, list all updates, then rebuild the category menu from the new list.
        UpdateScan.Tag = New List(Of Object)(New Object() {"IsInstalled=0 and IsHidden=0", False})
        UpdateScan.ShowDialog()
        FilterToolStripMenuItem.Tag = ""
        Updates.ListUpdates("All Updates", "")
        Updates.CategoryMenu()

        ToolStripLabel2.Text = "Ready"

    End Sub

    Private Sub InstalledUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstalledUpdatesToolStripMenuItem.Click

        ToolStripLabel2.Text = "Please Wait. This will take a while ..."

        UpdateScan.Tag = New List(Of Object)(New Object() {"Type='Software' and IsInstalled=1", True})
        UpdateScan.ShowDialog()
        FilterToolStripMenuItem.Tag = ""
        Updates.ListUpdates("All Updates", "")
        Updates.CategoryMenu()

        ToolStripLabel2.Text = "Ready"

    End Sub

    Private Sub SupersededUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupersededUpdatesToolStripMenuItem.Click
        ToolStripLabel2.Text = "Please Wait. This will take a while ..."

        ' Here the list is first reduced by Updates.SupersededUpdates and only then shown.
        UpdateScan.Tag = New List(Of Object)(New Object() {"IsInstalled=1 or IsHidden=0", True})
        UpdateScan.ShowDialog()
        FilterToolStripMenuItem.Tag = "Superseded"
        Updates.SupersededUpdates("")
        Updates.ListUpdates("All Updates", "")
        Updates.CategoryMenu()

        ToolStripLabel2.Text = "Ready"

    End Sub

#End Region

#Region "ToolStripMicrosoftUpdateCatalog"

    ''' <summary>
    ''' Shared by every catalog menu item. sys and arch pick the patch list, and param, such as
    ''' "Superseded", also becomes the filter tag that UpdatesDownload reads.
    ''' </summary>
    Private Sub PatchList(ByVal sys As String, ByVal arch As String, Optional ByVal param As String = "")

        ToolStripLabel2.Text = "Please Wait. This will take a while ..."
        ' Lets the status label repaint before Updates.PatchList blocks the UI thread.
        Application.DoEvents()
        Updates.PatchList(sys, arch, param)
        FilterToolStripMenuItem.Tag = param
        Updates.ListUpdates("All Updates", "")
        Updates.CategoryMenu()

    End Sub

    Private Sub Windows81X86ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Windows81X86ToolStripMenuItem.Click
        PatchList("Windows 8.1", "x86")
    End Sub

    Private Sub Windows81X64ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Windows81X64ToolStripMenuItem.Click
        PatchList("Windows 8.1", "x64")
    End Sub

    Private Sub Superseded81ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Superseded81ToolStripMenuItem.Click
        PatchList("Windows 8.1", "all", "Superseded")
    End Sub

    Private Sub Windows8X86ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Windows8X86ToolStripMenuItem.Click
        PatchList("Windows 8", "x86")
    End Sub

    Private Sub Windows8X64ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Windows8X64ToolStripMenuItem.Click
        PatchList("Windows 8", "x64")
    End Sub

    Private Sub Win8SupersededToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Win8SupersededToolStripMenuItem.Click
        PatchList("Windows 8", "all", "Superseded")
    End Sub

    Private Sub Windows7X86ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Windows7X86ToolStripMenuItem.Click
        PatchList("Windows 7", "x86")
    End Sub

    Private Sub Windows7X64ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Windows7X64ToolStripMenuItem.Click
        PatchList("Windows 7", "x64")
    End Sub

    Private Sub Win7SupersededToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Win7SupersededToolStripMenuItem.Click
        PatchList("Windows 7", "all", "Superseded")
    End Sub

    Private Sub WindowsVistaX86allToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowsVistaX86allToolStripMenuItem.Click
        PatchList("Windows Vista", "x86")
    End Sub

    Private Sub WindowsVistaX64allToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowsVistaX64allToolStripMenuItem.Click
        PatchList("Windows Vista", "x64")
    End Sub

    Private Sub WinVistaSupersededToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WinVistaSupersededToolStripMenuItem.Click
        PatchList("Windows Vista", "all", "Superseded")
    End Sub

    Private Sub WindowsXPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowsXPToolStripMenuItem.Click
        PatchList("Windows XP", "x86")
    End Sub

    Private Sub IE32BitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IE32BitToolStripMenuItem.Click
        PatchList("IE", "x86")
    End Sub

    Private Sub IE64BitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IE64BitToolStripMenuItem.Click
        PatchList("IE", "x64")
    End Sub

#End Region

#Region "ToolStripOther"

    ''' <summary>
    ''' Enables or disables the grid and the four toolbar items together, so a long task cannot
    ''' start a second one. The status text is set in both cases.
    ''' </summary>
    Private Sub MenuManagement(ByVal status As Boolean, ByVal text As String)
        ToolStripLabel2.Text = text
        If status = True Then
            MainDataGridView.Enabled = True
            ToolStripMenu.Enabled = True
            ToolStripSearchUpdates.Enabled = True
            ToolStripBrowse.Enabled = True
            ToolStripDownload.Enabled = True
        Else
            MainDataGridView.Enabled = False
            ToolStripMenu.Enabled = False
            ToolStripSearchUpdates.Enabled = False
            ToolStripBrowse.Enabled = False
            ToolStripDownload.Enabled = False
        End If
    End Sub


    Private Sub ToolStripDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDownload.Click
        ' The controls are disabled before the thread starts, so the grid cannot change while the
        ' first counting pass reads it.
        MenuManagement(False, "Please wait. Preparing downloads")
        ' Clears any cancel from the previous run. Without this, a new download would stop on its
        ' first byte.
        cancellation = False
        ToolStripCancel.Enabled = True
        _Thread = New Thread(AddressOf UpdatesDownload)
        _Thread.Start()
    End Sub

    Private Sub ToolStripCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripCancel.Click
        ToolStripLabel2.Text = "Please wait. Cancellation pending"
        cancellation = True
        ' Same wait as in FormClosing: set the flag, then poll until the thread ends.
        While (Not _Thread Is Nothing) AndAlso _Thread.IsAlive
            Application.DoEvents()
            _Thread.Join(100)
        End While
        ' Needed because a cancelled UpdatesDownload exits before its own reset block runs.
        MenuManagement(True, "Ready")
        ToolStripCancel.Enabled = False
        ToolStripProgressBar1.Value = 0
        ToolStripProgressBar2.Value = 0
    End Sub

    Private Sub ToolStripBrowse_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripBrowse.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' The new folder changes which files count as present, so the list is redrawn.
            ToolStripLocation.Text = FolderBrowserDialog1.SelectedPath
            Updates.ListUpdates("All Updates", "")
        End If
    End Sub

#End Region

#Region "ContextMenuStrip"

    Private Sub CheckToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CheckToolStripMenuItem.Click
        ' Toggles the check box of the current row, then recounts through Updates.CountUpdates.
        If CBool(MainDataGridView(0, MainDataGridView.CurrentRow.Index).Value) = True Then
            MainDataGridView(0, MainDataGridView.CurrentRow.Index).Value = False
        Else
            MainDataGridView(0, MainDataGridView.CurrentRow.Index).Value = True
        End If
        Updates.CountUpdates()
    End Sub

    Private Sub CheckAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CheckAllToolStripMenuItem.Click
        ' Sets every row's check box to the menu item's Checked state, whichever way it now
        ' stands.
        If CheckAllToolStripMenuItem.Checked = False Then
            For i As Integer = 0 To MainDataGridView.Rows.Count - 1
                MainDataGridView(0, i).Value = False
            Next
        Else
            For i As Integer = 0 To MainDataGridView.Rows.Count - 1
                MainDataGridView(0, i).Value = True
            Next
        End If
        Updates.CountUpdates()
    End Sub

    Private Sub ExcludeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExcludeToolStripMenuItem.Click
        Dim filelist As String
        ' Column 7 holds the file name. Its last four characters are dropped, so "update.cab" is
        ' stored as "update".
        Dim str As String = MainDataGridView(7, MainDataGridView.CurrentRow.Index).Value.ToString
        Try
            ' exclude.txt is a relative path, so it is read from and written to the process's
            ' current directory.
            If My.Computer.FileSystem.FileExists("exclude.txt") Then
                filelist = My.Computer.FileSystem.ReadAllText("exclude.txt")

                ' The file is split on CRLF, which matches the CRLF written after each name below.
                ' An entry is added only if no line already equals the trimmed name.
                Dim arrLines() As String = Split(filelist, vbCrLf)
                Dim Exists As Boolean = False

                For index As Integer = 0 To arrLines.Length - 1
                    If arrLines(index) = str.Substring(0, str.Length - 4) Then Exists = True
                Next

                If Exists = False Then
                    My.Computer.FileSystem.WriteAllText("exclude.txt", str.Substring(0, str.Length - 4) & vbCrLf, True)
                    ' Light grey marks the row as excluded in this session. The stored name is
                    ' what the rest of the program works from.
                    MainDataGridView.Rows(MainDataGridView.CurrentRow.Index).DefaultCellStyle.BackColor = Color.LightGray
                Else
                    MessageBox.Show(str.Substring(0, str.Length - 4) & " is already exists")
                End If
            Else
                My.Computer.FileSystem.WriteAllText("exclude.txt", str.Substring(0, str.Length - 4) & vbCrLf, True)
                MainDataGridView.Rows(MainDataGridView.CurrentRow.Index).DefaultCellStyle.BackColor = Color.LightGray
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub KBSupportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles KBSupportToolStripMenuItem.Click
        ' Column 4 holds the KB article text. Example: "KB2919355" splits into "" and "2919355",
        ' and the second part is added to the support link.
        Dim kb As Object = MainDataGridView(4, MainDataGridView.CurrentRow.Index).Value
        If (kb.ToString.ToUpper.Contains("KB")) Then
            Dim result() As String = Split(kb.ToString, "KB")

            System.Diagnostics.Process.Start("http://support.microsoft.com/kb/" & result(1))

        End If
    End Sub


    Private Sub MainDataGridView_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles MainDataGridView.MouseDown

        ' On a right-click over a cell, this selects the cell, attaches ContextMenuStrip1 and
        ' labels both check items to match the clicked row and the check-all state. The menu then
        ' offers the opposite action.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = MainDataGridView.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                MainDataGridView.Item(hti.ColumnIndex, hti.RowIndex).Selected = True
                MainDataGridView.ContextMenuStrip = ContextMenuStrip1

                If CBool(MainDataGridView(0, hti.RowIndex).Value) = True Then
                    CheckToolStripMenuItem.Text = "Uncheck"
                Else
                    CheckToolStripMenuItem.Text = "Check"
                End If

                If CheckAllToolStripMenuItem.Checked = True Then
                    CheckAllToolStripMenuItem.Text = "Uncheck all"
                Else
                    CheckAllToolStripMenuItem.Text = "Check all"
                End If
            End If
        End If

    End Sub

#End Region

#Region "DataGridView"

    Private Sub MainDataGridView_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MainDataGridView.CellContentClick
        ' Only the check-box column reacts. The value is toggled here and the count is refreshed.
        If e.ColumnIndex = 0 Then
            If CBool(MainDataGridView(e.ColumnIndex, e.RowIndex).Value) = True Then
                MainDataGridView(e.ColumnIndex, e.RowIndex).Value = False
            Else
                MainDataGridView(e.ColumnIndex, e.RowIndex).Value = True
            End If
            Updates.CountUpdates()
        End If
    End Sub

    Private Sub MainDataGridView_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MainDataGridView.CellDoubleClick
        ' Row -1 is the header, so double-clicking a header does not toggle anything.
        If e.RowIndex <> -1 Then
            If CBool(MainDataGridView(0, e.RowIndex).Value) = True Then
                MainDataGridView(0, e.RowIndex).Value = False
            Else
                MainDataGridView(0, e.RowIndex).Value = True
            End If
            Updates.CountUpdates()
        End If
    End Sub

    Private Sub MainDataGridView_CellFormatting(sender As System.Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles MainDataGridView.CellFormatting
        If Me.MainDataGridView(10, e.RowIndex).Value IsNot Nothing Then
            ' Every cell in a row gets the text of column 10 as its tooltip. Export writes that
            ' column as the description.
            MainDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = MainDataGridView(10, e.RowIndex).Value.ToString
        End If
    End Sub

    Private Sub MainDataGridView_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles MainDataGridView.ColumnHeaderMouseClick
        ' A click on the header of column 5 sorts by column 6, the size column that export writes.
        ' Repeated clicks switch between ascending and descending.
        If e.ColumnIndex = 5 AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
            If MainDataGridView.SortedColumn Is MainDataGridView.Columns(6) Then
                If (MainDataGridView.SortOrder = SortOrder.Ascending) Then
                    MainDataGridView.Sort(MainDataGridView.Columns(6), ComponentModel.ListSortDirection.Descending)
                Else
                    MainDataGridView.Sort(MainDataGridView.Columns(6), ComponentModel.ListSortDirection.Ascending)
                End If
            Else
                MainDataGridView.Sort(MainDataGridView.Columns(6), ComponentModel.ListSortDirection.Ascending)
            End If
        End If
    End Sub

#End Region

#Region "Tools"

    Private Sub ToolsCategorizeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolsCategorizeToolStripMenuItem.Click
        Updates.CategorizeUpdates()
    End Sub

    Private Sub ToolsCleanUpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolsCleanUpToolStripMenuItem.Click
        Updates.CleanupUpdates()
    End Sub

    ''' <summary>
    ''' Starts a hidden process and blocks until it exits, so the caller's next step sees its
    ''' output. Errors are shown in a message box and are not passed on.
    ''' </summary>
    Private Sub ProcessRun(ByRef myfile As String, ByVal myargs As String)
        Dim theProc As New Process
        Try
            With theProc.StartInfo
                .FileName = myfile
                .WindowStyle = ProcessWindowStyle.Hidden
                .Arguments = myargs
            End With
            theProc.Start()
            theProc.WaitForExit()
            theProc.Close()
            theProc.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            theProc.Close()
            theProc.Dispose()
        End Try
    End Sub

    Private Sub ToolsNVidiaDriverToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolsNVidiaDriverToolStripMenuItem.Click
        Dim myargs As String
        Dim myfile As String
        Dim resultpath As String

        Dim selectFile As New OpenFileDialog
        selectFile.Multiselect = False
        selectFile.Filter = "NVidia EXE File|*.exe|All files (*.*)|*.*"

        If selectFile.ShowDialog = DialogResult.OK Then
            Try
                ToolStripLabel2.Text = "Please Wait... extracting files"
                ' The bundled 7za tool is written to the temp folder each time, overwriting any
                ' copy already there, and is then run from that path.
                My.Computer.FileSystem.WriteAllBytes(My.Computer.FileSystem.SpecialDirectories.Temp & "\7za.exe", My.Resources._7za, False)
                myfile = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, "7za.exe")
                resultpath = My.Computer.FileSystem.CombinePath(Path.GetDirectoryName(selectFile.FileName), "WindowsPatchLoader\nvidia")
                ' The "e" command extracts the files under Display.Driver without their folder
                ' structure, into WindowsPatchLoader\nvidia next to the chosen file; -y answers
                ' yes to any prompts.
                myargs = "e " & Chr(34) & selectFile.FileName & Chr(34) & " -o" & Chr(34) & resultpath & Chr(34) & " " & Chr(34) & "Display.Driver\*.*" & Chr(34) & " -y"
                My.Computer.FileSystem.CreateDirectory(resultpath)
                ProcessRun(myfile, myargs)

                Dim objDir As New DirectoryInfo(resultpath)
                For Each artic As System.IO.FileInfo In objDir.GetFiles
                    ' Builds the source path and the target path without an extension. Each Case
                    ' closes the quote after adding its extension, for example "nvlddmkm.sy_"
                    ' expands to "nvlddmkm.sys".
                    myargs = Chr(34) & artic.FullName & Chr(34) & " " & Chr(34) & artic.DirectoryName & "\" & Path.GetFileNameWithoutExtension(artic.FullName)
                    Select Case artic.Extension
                        Case ".bi_"
                            ProcessRun("C:\Windows\System32\expand.exe", myargs & ".bin" & Chr(34))
                            ' The compressed file is deleted only after expand.exe has returned,
                            ' because ProcessRun waits for it.
                            My.Computer.FileSystem.DeleteFile(artic.FullName)
                        Case ".ex_"
                            ProcessRun("C:\Windows\System32\expand.exe", myargs & ".exe" & Chr(34))
                            My.Computer.FileSystem.DeleteFile(artic.FullName)
                        Case ".dl_"
                            ProcessRun("C:\Windows\System32\expand.exe", myargs & ".dll" & Chr(34))
                            My.Computer.FileSystem.DeleteFile(artic.FullName)
                        Case ".sy_"
                            ProcessRun("C:\Windows\System32\expand.exe", myargs & ".sys" & Chr(34))
                            My.Computer.FileSystem.DeleteFile(artic.FullName)
                        Case ".pd_"
                            ProcessRun("C:\Windows\System32\expand.exe", myargs & ".pdf" & Chr(34))
                            My.Computer.FileSystem.DeleteFile(artic.FullName)
                    End Select
                Next

                ' Opens the output folder in Explorer once every file is expanded.
                Process.Start("explorer.exe", Chr(34) & resultpath & Chr(34))

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ToolStripLabel2.Text = ""
        End If
    End Sub

    Private Sub ToolsMSUCABToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolsMSUCABToolStripMenuItem.Click
        ' The controls are disabled before the file dialog opens, and MenuManagement at the end
        ' re-enables them on both the OK and the cancel path.
        MenuManagement(False, "Please Wait... extracting files")
        Dim myargs As String
        Dim resultpath As String

        Dim selectFile As New OpenFileDialog
        selectFile.Multiselect = True
        selectFile.Filter = "MSU Files|*.msu|All files (*.*)|*.*"

        If selectFile.ShowDialog = DialogResult.OK Then
            ' The output folder sits next to the first selected file, so files from several
            ' folders all land in one place.
            resultpath = My.Computer.FileSystem.CombinePath(Path.GetDirectoryName(selectFile.FileName), "WindowsPatchLoader\MSU_CAB")
            My.Computer.FileSystem.CreateDirectory(resultpath)

            For i As Integer = 0 To selectFile.FileNames.Length - 1
                ' expand.exe extracts only the files matching Windows*.cab from each package.
                myargs = "-F:Windows*.cab " & Chr(34) & selectFile.FileNames(i) & Chr(34) & " " & Chr(34) & resultpath & Chr(34)
                ProcessRun("C:\Windows\System32\expand.exe", myargs)

                If selectFile.FileNames.Length > 1 Then
                    ' The bars move only when more than one file is chosen. Example: with 4 files,
                    ' the first finished file sets 25.
                    ToolStripProgressBar1.Value = CInt(100.0 / selectFile.FileNames.Length * (i + 1))
                    ToolStripProgressBar2.Value = CInt(100.0 / selectFile.FileNames.Length * (i + 1))
                End If

                ' Lets the bars repaint between the blocking expand runs.
                Application.DoEvents()
            Next

            ToolStripProgressBar1.Value = 0
            ToolStripProgressBar2.Value = 0

            Process.Start("explorer.exe", Chr(34) & resultpath & Chr(34))
        End If
        MenuManagement(True, "Ready")
    End Sub

    Private Sub ToolsEXECABToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolsEXECABToolStripMenuItem.Click
        Dim myargs As String
        Dim myfile As String
        Dim resultpath As String

        Dim selectFile As New OpenFileDialog
        selectFile.Multiselect = False
        selectFile.Filter = "EXE File|*.exe|All files (*.*)|*.*"

        If selectFile.ShowDialog = DialogResult.OK Then
            Try
                ToolStripLabel2.Text = "Please Wait... extracting files"
                My.Computer.FileSystem.WriteAllBytes(My.Computer.FileSystem.SpecialDirectories.Temp & "\7za.exe", My.Resources._7za, False)
                myfile = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, "7za.exe")
                resultpath = My.Computer.FileSystem.CombinePath(Path.GetDirectoryName(selectFile.FileName), "WindowsPatchLoader\EXE_CAB")
                ' Same 7za extraction as for the driver, but it takes only files matching
                ' Windows*.cab.
                myargs = "e " & Chr(34) & selectFile.FileName & Chr(34) & " -o" & Chr(34) & resultpath & Chr(34) & " Windows*.cab -y"
                My.Computer.FileSystem.CreateDirectory(resultpath)
                ProcessRun(myfile, myargs)

                Process.Start("explorer.exe", Chr(34) & resultpath & Chr(34))
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ToolStripLabel2.Text = ""
        End If

    End Sub

    Private Sub ToolsCABMSPToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ToolsCABMSPToolStripMenuItem.Click
        MenuManagement(False, "Please Wait... extracting files")
        Dim myargs As String
        Dim resultpath As String

        Dim selectFile As New OpenFileDialog
        selectFile.Multiselect = True
        selectFile.Filter = "CAB Files|*.cab|All files (*.*)|*.*"

        If selectFile.ShowDialog = DialogResult.OK Then
            resultpath = My.Computer.FileSystem.CombinePath(Path.GetDirectoryName(selectFile.FileName), "WindowsPatchLoader\CAB_MSP")
            My.Computer.FileSystem.CreateDirectory(resultpath)

            For i As Integer = 0 To selectFile.FileNames.Length - 1
                ' Same loop as the MSU handler, but it extracts *.msp files from each cabinet.
                myargs = "-F:*.msp " & Chr(34) & selectFile.FileNames(i) & Chr(34) & " " & Chr(34) & resultpath & Chr(34)
                ProcessRun("C:\Windows\System32\expand.exe", myargs)

                If selectFile.FileNames.Length > 1 Then
                    ToolStripProgressBar1.Value = CInt(100.0 / selectFile.FileNames.Length * (i + 1))
                    ToolStripProgressBar2.Value = CInt(100.0 / selectFile.FileNames.Length * (i + 1))
                End If

                Application.DoEvents()
            Next

            ToolStripProgressBar1.Value = 0
            ToolStripProgressBar2.Value = 0

            Process.Start("explorer.exe", Chr(34) & resultpath & Chr(34))
        End If
        MenuManagement(True, "Ready")
    End Sub


#End Region

#Region "Integration"

    Private Sub ToolStripMenuItemIntegration_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemIntegration.Click
        ' The main window hides while the Integration dialog is open modally.
        Me.Hide()
        Integration.ShowDialog()
    End Sub

#End Region

#Region "ImportExportList"

    ''' <summary>
    ''' Pads text with spaces to length - 1 characters and adds one leading space. Example:
    ''' "Category" with 40 gives 1 + 8 + 31 = 40 characters. Text of length - 1 or more is not cut,
    ''' only prefixed.
    ''' </summary>
    Private Function Formatieren(ByVal text As String, ByVal length As Integer) As String
        For i As Integer = 1 To length - text.Length - 1
            text = text & (" ")
        Next
        Formatieren = " " & text
    End Function

    Private Sub ExportUpdateListToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportUpdateListToolStripMenuItem.Click
        If MainDataGridView.Rows.Count > 0 Then
            Dim savefile As New SaveFileDialog
            savefile.Filter = "WPL UpdateList|*.csv|All files|*.*"
            If savefile.ShowDialog() = DialogResult.OK Then
                Dim filecontent As String
                ' The "sep=;" line sets the separator for spreadsheet programs. Import skips it
                ' together with the title line, the blank line and the header line.
                filecontent = "sep=;" & vbCrLf
                filecontent = filecontent & "WindowsPatchLoader Update List;" & Now.Date & vbCrLf & vbCrLf
                ' The column order here, ending with Description, is the order
                ' ImportUpdateListToolStripMenuItem_Click reads back by index.
                filecontent = filecontent & " Checked  ; No   ; Date        ; Update Type             ; KB Article  ; Size       ;" _
                & Formatieren("Category", 40) & ";" _
                & Formatieren("Update Name", 70) & ";" _
                & Formatieren("Download Link", 180) & ";" _
                & Formatieren("Description", 180) & ";" & vbCrLf
                Dim counter As Integer
                For counter = 0 To MainDataGridView.Rows.Count - 1
                    filecontent = filecontent & Formatieren(MainDataGridView(0, counter).Value.ToString, 10) & ";"
                    filecontent = filecontent & Formatieren(MainDataGridView(1, counter).Value.ToString, 6) & ";"
                    filecontent = filecontent & Formatieren(MainDataGridView(2, counter).Value.ToString, 13) & ";"
                    filecontent = filecontent & Formatieren(MainDataGridView(3, counter).Value.ToString, 25) & ";"
                    filecontent = filecontent & Formatieren(MainDataGridView(4, counter).Value.ToString, 13) & ";"
                    ' Column 6 is the byte size. Column 5 is not exported, and import rebuilds its
                    ' text from the bytes.
                    filecontent = filecontent & Formatieren(MainDataGridView(6, counter).Value.ToString, 12) & ";"
                    filecontent = filecontent & Formatieren(MainDataGridView(9, counter).Value.ToString, 40) & ";"
                    filecontent = filecontent & Formatieren(MainDataGridView(7, counter).Value.ToString, 70) & ";"
                    filecontent = filecontent & Formatieren(MainDataGridView(8, counter).Value.ToString, 180) & ";"
                    ' Every field ends with ";", so each line ends with an empty field. The
                    ' import's Description join relies on this.
                    filecontent = filecontent & Formatieren(MainDataGridView(10, counter).Value.ToString, 180) & ";"

                    filecontent = filecontent & vbCrLf

                    ' The bar shows rows already written. Example: with 200 rows, row 50 gives 25.
                    ToolStripProgressBar1.Value = CInt(100.0 / MainDataGridView.Rows.Count * counter)
                    ToolStripProgressBar2.Value = CInt(100.0 / MainDataGridView.Rows.Count * counter)

                    Application.DoEvents()
                Next
                ToolStripProgressBar1.Value = 0
                ToolStripProgressBar2.Value = 0
                ' The text is built in full and written in a single call as UTF-16.
                My.Computer.FileSystem.WriteAllText(savefile.FileName, filecontent, False, System.Text.Encoding.Unicode)
            End If
        Else
            MessageBox.Show("No Updates were found.")
        End If
    End Sub

    ''' <summary>
    ''' Replaces the in-memory list with rows parsed from an exported CSV; a cancelled dialog keeps
    ''' it. Rows parsed before a bad line stay in the list and are still shown, because listing
    ''' happens after the Try.
    ''' </summary>
    Private Sub ImportUpdateListToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportUpdateListToolStripMenuItem.Click
        Dim Datei As String()
        Dim openFile As New OpenFileDialog
        openFile.Multiselect = False
        openFile.Filter = "WPL UpdateList|*.csv|All files (*.*)|*.*"
        If openFile.ShowDialog = DialogResult.OK Then
            Updates.UpdatesList = New List(Of Updates)
            Try
                Datei = Split(My.Computer.FileSystem.ReadAllText(openFile.FileName), vbCrLf)
                Dim header As String() = Split(Datei(1), ";")
                Dim dateheader As Date = header(1)
                Dim i As Integer
                For i = 4 To Datei.Length - 1
                    If Datei(i) <> "" Then
                        Dim value As String() = Split(Datei(i), ";")
                        ' Each field is trimmed of the padding added by Formatieren and then
                        ' converted implicitly to its target type.
                        Dim Checked As Boolean = Trim(value(0))
                        Dim Number As Integer = Trim(value(1))
                        Dim UpdateDate As Date = Trim(value(2))
                        Dim UpdateType As String = Trim(value(3))
                        Dim KBArticle As String = Trim(value(4))
                        ' The size text comes from the same byte value that SizeLng holds, so the
                        ' two always agree.
                        Dim SizeStr As String = Updates.GetFileSize(Trim(value(5)))
                        Dim SizeLng As Long = Trim(value(5))
                        Dim Category As String = Trim(value(6))
                        Dim Filename As String = Trim(value(7))
                        Dim Url As String = Trim(value(8))
                        ' The description is the last field, so all fields from here on, with the
                        ' semicolons between them, are its text.
                        Dim Description As String = Trim(String.Join(";", value, 9, value.Length - 10))

                        Updates.UpdatesList.Add(New Updates(Checked, Number, UpdateDate, UpdateType, KBArticle, SizeStr, SizeLng, Filename, Url, Category, Description, "", Nothing))
                        ' The bar is based on all lines of the file, blank ones included, so it
                        ' may not reach 100 before it is reset.
                        ToolStripProgressBar1.Value = CInt(100.0 / Datei.Length * i)

                    End If
                Next
                ' Set only when every line was parsed, because an exception skips it.
                ToolStripLabel2.Text = "Repository updated: " & dateheader

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            Updates.ListUpdates("All Updates", "")
            Updates.CategoryMenu()
            ToolStripProgressBar1.Value = 0
        End If
    End Sub


#End Region

End Class

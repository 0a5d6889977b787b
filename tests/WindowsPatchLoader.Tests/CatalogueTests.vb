''' <summary>Microsoft Update Catalog lists, downloads, the list files and the sorting tools.</summary>
Public Class CatalogueTests

    ''' <summary>Windows 7 x64: two files of the stated size, one that is not (broken once downloaded).</summary>
    Private Shared Function ListWindows7() As String
        ' Dat takes the list file followed by triples of name, architecture and listed size. The
        ' x64 menu item lists only the three x64 triples: kb2, kb3 and kb4.
        Repository.Dat("windows7.dat", "windows6.1-kb1-x86.msu", "x86", 10, "windows6.1-kb2-x64.msu", "x64", 300000,
                       "windows6.1-kb3-x64.cab", "x64", 20, "windows6.1-kb4-x64.exe", "x64", 30)
        ' The served kb4 file holds 5 bytes against the listed 30, so once downloaded its size
        ' does not match.
        Repository.Write(Repository.Download & "windows6.1-kb4-x64.exe", "short")
        Return ListIntoNewFolder(Gui.Main.Windows7X64ToolStripMenuItem)
    End Function

    ''' <summary>Lists the catalogue of the menu item into a new download folder and returns the folder.</summary>
    Private Shared Function ListIntoNewFolder(item As ToolStripMenuItem) As String
        Gui.Main.Show()
        Dim folder = Repository.NewLocation()
        item.PerformClick()
        Return folder
    End Function

    ''' <summary>Downloads the checked rows and waits until the status label says "Ready" again.</summary>
    Private Shared Sub DownloadChecked()
        Gui.Main.ToolStripDownload.PerformClick()
        ' The click only starts the run, so the test polls until the status label returns to
        ' "Ready", which the tests take as the end of the whole run.
        Gui.WaitFor(Function() Gui.Main.ToolStripLabel2.Text = "Ready")
    End Sub

    Private Shared Function Download() As String
        Dim folder = ListWindows7()
        DownloadChecked()
        Return folder
    End Function

    Private Shared Function Colours() As List(Of Color)
        ' In these tests LightGreen marks a file present at its listed size, Red a broken one,
        ' Orange a download in superseded mode, and Empty a file not there.
        Return Gui.Main.MainDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DefaultCellStyle.BackColor).ToList()
    End Function

    ''' <summary>Lists one 40 MB Windows 8 x64 update, starts its download and returns its file once written to.</summary>
    Private Shared Function StartLargeDownload(name As String) As String
        ' 40,000,000 bytes keeps the download running long enough to cancel it or close the window
        ' midway.
        Repository.Dat("windows8.dat", name, "x64", 40000000)
        Dim partialFile = Path.Combine(ListIntoNewFolder(Gui.Main.Windows8X64ToolStripMenuItem), name)
        Gui.Main.ToolStripDownload.PerformClick()
        ' The test waits for both the file and a moving bar, so the download is surely under way
        ' when the partial file is handed back.
        Gui.WaitFor(Function() File.Exists(partialFile) AndAlso Gui.Main.ToolStripProgressBar1.Value > 0)
        Return partialFile
    End Function

    <Fact>
    Public Sub Catalog_EveryMenuItemListsItsSystemAndArchitecture()
        Dim items As New Dictionary(Of String, Func(Of ToolStripMenuItem)) From {
            {"windows8.1.dat x86", Function() Gui.Main.Windows81X86ToolStripMenuItem}, {"windows8.1.dat x64", Function() Gui.Main.Windows81X64ToolStripMenuItem},
            {"windows81s.dat all", Function() Gui.Main.Superseded81ToolStripMenuItem}, {"windows8.dat x86", Function() Gui.Main.Windows8X86ToolStripMenuItem},
            {"windows8.dat x64", Function() Gui.Main.Windows8X64ToolStripMenuItem}, {"windows8s.dat all", Function() Gui.Main.Win8SupersededToolStripMenuItem},
            {"windows7.dat x86", Function() Gui.Main.Windows7X86ToolStripMenuItem}, {"windows7.dat x64", Function() Gui.Main.Windows7X64ToolStripMenuItem},
            {"windows7s.dat all", Function() Gui.Main.Win7SupersededToolStripMenuItem}, {"winvista.dat x86", Function() Gui.Main.WindowsVistaX86allToolStripMenuItem},
            {"winvista.dat x64", Function() Gui.Main.WindowsVistaX64allToolStripMenuItem}, {"windows6s.dat all", Function() Gui.Main.WinVistaSupersededToolStripMenuItem},
            {"winxp.dat all", Function() Gui.Main.WindowsXPToolStripMenuItem}, {"ie.dat x86", Function() Gui.Main.IE32BitToolStripMenuItem},
            {"ie.dat x64", Function() Gui.Main.IE64BitToolStripMenuItem}}
        For Each item In items
            ' For example, "winvista.dat" gives the stem "windows-ie11vista", while "ie.dat" has
            ' no "win" and stays "ie".
            Dim file = item.Key.Split(" "c)(0), stem = file.Replace(".dat", "").Replace("win", "windows-ie11")
            Repository.Dat(file, stem & "-kb11-x86-enu.exe", "x86", 1, stem & "-kb12-x64-enu.exe", "x64", 2)
            ' An x86 item expects only the kb11 x86 file and an x64 item only the kb12 x64 file.
            ' An "all" item expects both, in list-file order.
            Dim expected = If(item.Key.EndsWith("all"), {stem & "-kb11-x86-enu.exe", stem & "-kb12-x64-enu.exe"}, {stem & "-kb1" & If(item.Key.EndsWith("x86"), "1-x86", "2-x64") & "-enu.exe"})
            Gui.Run(Sub()
                        Gui.Main.Show()
                        item.Value.Invoke().PerformClick()
                        Assert.Equal(expected, Catalogue.Listed())
                        ' CDate joined to a string uses the current culture's short date format,
                        ' so the expected text follows the culture the test runs under.
                        Assert.Equal("Repository updated: " & CDate("2014-08-20"), Gui.Main.ToolStripLabel2.Text)
                    End Sub)
        Next
    End Sub

    <Fact>
    Public Sub Catalog_MissingFileShowsTheServersErrorAndEmptiesTheList()
        ' Windows 7 is listed first so that the grid has rows, letting the failing XP listing show
        ' that it empties them.
        Gui.Run(Sub() ListWindows7())
        ' With the served file gone, PatchServer answers 404.
        File.Delete(Repository.Served(Repository.Catalog & "winxp.dat"))
        Gui.Messages.Clear()
        Gui.Run(Sub()
                    Gui.Main.WindowsXPToolStripMenuItem.PerformClick()
                    Assert.Empty(Catalogue.Listed())
                    Assert.Equal("Ready", Gui.Main.ToolStripLabel2.Text)
                End Sub)
        ' Messages were cleared first, so exactly one message, the server's error, comes from the
        ' failed listing.
        Assert.Contains("404", Assert.Single(Gui.Messages))
    End Sub

    <Fact>
    Public Sub Download_WritesTheCheckedRowsAndMovesBothBars()
        Gui.Run(Sub()
                    Dim folder = ListWindows7()
                    Dim bars = {False, False}
                    Gui.Main.ToolStripDownload.PerformClick()
                    Gui.WaitFor(Function()
                                    ' Each bar may drop back to 0 before the label says "Ready",
                                    ' so every poll ORs in whether it has been above 0.
                                    bars = {bars(0) OrElse Gui.Main.ToolStripProgressBar1.Value > 0, bars(1) OrElse Gui.Main.ToolStripProgressBar2.Value > 0}
                                    Return Gui.Main.ToolStripLabel2.Text = "Ready"
                                End Function)
                    Assert.Equal({True, True}, bars)
                    ' kb4 arrives with the 5 bytes written by ListWindows7, not the listed 30.
                    Assert.Equal({300000L, 20L, 5L}, {"windows6.1-kb2-x64.msu", "windows6.1-kb3-x64.cab", "windows6.1-kb4-x64.exe"}.Select(Function(n) New FileInfo(Path.Combine(folder, n)).Length))
                    Assert.All(Colours(), Sub(c) Assert.Equal(Color.LightGreen, c))
                    Assert.Equal("Updates: 0/3   (25 Bytes)", Gui.Main.MainDataGridView.Columns(7).HeaderText)
                    Assert.Equal("Ready", Gui.Main.ToolStripLabel2.Text)
                    ' Directly after the run every row is green, kb4 included. Only relisting
                    ' through All Updates checks sizes again, and 5 of 30 bytes turns kb4 red.
                    Gui.Main.AllUpdatesToolStripMenuItem.PerformClick()
                    Assert.Equal({Color.LightGreen, Color.LightGreen, Color.Red}, Colours())
                    Gui.Main.DownloadedUpdatesToolStripMenuItem.PerformClick()
                    Assert.Equal({"windows6.1-kb2-x64.msu", "windows6.1-kb3-x64.cab"}, Catalogue.Listed())
                    ' Downloaded shows the two files at their listed size, and Broken shows only
                    ' the short kb4.
                    Gui.Main.BrokenUpdatesToolStripMenuItem.PerformClick()
                    Assert.Equal({"windows6.1-kb4-x64.exe"}, Catalogue.Listed())
                End Sub)
    End Sub

    <Fact>
    Public Sub Download_InSupersededModeColoursTheRowsOrange()
        ' The superseded list file is an "all" list, so both the x86 and the x64 row are listed
        ' and downloaded.
        Repository.Dat("windows7s.dat", "windows6.1-kb5-x86.msu", "x86", 10, "windows6.1-kb6-x64.msu", "x64", 20)
        Gui.Run(Sub()
                    ListIntoNewFolder(Gui.Main.Win7SupersededToolStripMenuItem)
                    DownloadChecked()
                    Assert.Equal({Color.Orange, Color.Orange}, Colours())
                End Sub)
    End Sub

    <Fact>
    Public Sub Download_MissingFileShowsTheServersErrorAndGoesOn()
        Repository.Dat("winvista.dat", "windows6.0-kb9-x86.msu", "x86", 10, "windows6.0-kb10-x86.msu", "x86", 10)
        ' Only kb9 is missing on the server, so the run reports its 404 and still fetches kb10.
        File.Delete(Repository.Served(Repository.Download & "windows6.0-kb9-x86.msu"))
        Gui.Messages.Clear()
        Gui.Run(Sub()
                    Dim folder = ListIntoNewFolder(Gui.Main.WindowsVistaX86allToolStripMenuItem)
                    DownloadChecked()
                    Assert.Equal({"windows6.0-kb10-x86.msu"}, Repository.Names(folder))
                End Sub)
        ' "(404) Not Found" is the wording that .NET's WebException gives to a 404 answer.
        Assert.Contains("(404) Not Found", Assert.Single(Gui.Messages))
    End Sub

    <Fact>
    Public Sub Download_BrokenOffReleasesTheFileAndIsFetchedAgain()
        Repository.Dat("windows8.1.dat", "windows8.1-kb20-x64.msu", "x64", 100)
        Gui.Messages.Clear()
        Gui.Run(Sub()
                    Dim folder = ListIntoNewFolder(Gui.Main.Windows81X64ToolStripMenuItem)
                    ' Downloads end early inside this scope. Disposing it restores full downloads
                    ' for the second run.
                    Using Repository.BreakingOff(100, 10)
                        DownloadChecked()
                    End Using
                    ' The broken-off file is not shown as downloaded, and the row comes back
                    ' unchecked, so the next line ticks its checkbox in column 0 again.
                    Assert.Equal({Color.Empty}, Colours())
                    Gui.Main.MainDataGridView(0, 0).Value = True
                    DownloadChecked()
                    Assert.Equal(100L, New FileInfo(Path.Combine(folder, "windows8.1-kb20-x64.msu")).Length)
                    Assert.Equal({Color.LightGreen}, Colours())
                End Sub)
        ' Only the broken-off run reports an error; the second run adds no message.
        Assert.Single(Gui.Messages)
    End Sub

    <Fact>
    Public Sub Download_LargerThanListedFillsTheBarWithoutAnError()
        Repository.Dat("windows8.1.dat", "windows8.1-kb21-x64.msu", "x64", 10)
        ' The served file holds 20 bytes against the 10 listed, so the run receives more than the
        ' list promised.
        Repository.Write(Repository.Download & "windows8.1-kb21-x64.msu", New String("x"c, 20))
        Gui.Messages.Clear()
        Gui.Run(Sub()
                    Dim folder = ListIntoNewFolder(Gui.Main.Windows81X64ToolStripMenuItem)
                    DownloadChecked()
                    Assert.Equal(20L, New FileInfo(Path.Combine(folder, "windows8.1-kb21-x64.msu")).Length)
                End Sub)
        Assert.Empty(Gui.Messages)
    End Sub

    <Fact>
    Public Sub Download_CancelStopsAndDeletesThePartialFile()
        Gui.Run(Sub()
                    Dim partialFile = StartLargeDownload("windows8-kb7-x64.msu")
                    Gui.Main.ToolStripCancel.PerformClick()
                    ' Cancelling deletes the partial file and resets the buttons, the status label
                    ' and the first bar.
                    Assert.False(File.Exists(partialFile))
                    Assert.True(Gui.Main.ToolStripDownload.Enabled)
                    Assert.False(Gui.Main.ToolStripCancel.Enabled)
                    Assert.Equal("Ready", Gui.Main.ToolStripLabel2.Text)
                    Assert.Equal(0, Gui.Main.ToolStripProgressBar1.Value)
                End Sub)
    End Sub

    <Fact>
    Public Sub Download_ClosingTheWindowEndsItCleanly()
        Gui.Run(Sub()
                    Dim partialFile = StartLargeDownload("windows8-kb8-x64.msu")
                    Dim main = Gui.Main
                    ' Closing the window in mid-download must still dispose it and remove the
                    ' partial file.
                    main.Close()
                    Assert.True(main.IsDisposed)
                    Assert.False(File.Exists(partialFile))
                End Sub)
    End Sub

    <Fact>
    Public Sub Browse_SetsTheDownloadFolderAndListsItsFiles()
        Dim folder = Repository.Folder()
        ' This 20-byte file matches kb3's listed size, so only the middle row turns green once the
        ' folder is chosen. kb2 and kb4 are absent and stay uncoloured.
        File.WriteAllText(Path.Combine(folder, "windows6.1-kb3-x64.cab"), New String("x"c, 20))
        ' The queued folder is the answer the Browse click receives.
        Gui.Files.Enqueue({folder})
        Gui.Run(Sub()
                    ListWindows7()
                    Gui.Main.ToolStripBrowse.PerformClick()
                    Assert.Equal(folder, Gui.Main.ToolStripLocation.Text)
                    Assert.Equal({Color.Empty, Color.LightGreen, Color.Empty}, Colours())
                End Sub)
    End Sub

    <Fact>
    Public Sub UpdateList_ExportThenImportGivesTheSameRows()
        Dim csv = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        Gui.Files.Enqueue({csv})
        ' The answers are taken in order: the export path, then Nothing for a cancelled first
        ' import, then the path again for the second import.
        Gui.Files.Enqueue(Nothing)
        Gui.Files.Enqueue({csv})
        Gui.Run(Sub()
                    ListWindows7()
                    Dim before = Gui.Main.MainDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Take(10).Select(Function(c) c.Value))).ToList()
                    Gui.Main.ExportUpdateListToolStripMenuItem.PerformClick()
                    ' A first line of "sep=;" tells spreadsheet programs such as Excel that fields
                    ' are split by semicolons.
                    Assert.StartsWith("sep=;", File.ReadAllText(csv))
                    Gui.Main.ImportUpdateListToolStripMenuItem.PerformClick()
                    ' After the cancelled import, the listing still holds the three x64 rows.
                    Gui.Main.AllUpdatesToolStripMenuItem.PerformClick()
                    Assert.Equal(3, Catalogue.Listed().Count)
                    Gui.Main.ImportUpdateListToolStripMenuItem.PerformClick()
                    ' Only the first ten cells of each row are compared, before export and after
                    ' import.
                    Assert.Equal(before, Gui.Main.MainDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Take(10).Select(Function(c) c.Value))))
                End Sub)
    End Sub

    <Fact>
    Public Sub DownloadLinks_ExportListsTheAddressesByCategory()
        Dim links = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Gui.Files.Enqueue({links})
        Gui.Run(Sub()
                    ListWindows7()
                    Gui.Main.DownloadLinksToolStripMenuItem.PerformClick()
                End Sub)
        Dim lines = File.ReadAllLines(links)
        Assert.StartsWith("Available Download Links (", lines(0))
        ' Only the three x64 files appear, under the single category "Windows 7", in list order;
        ' the x86 kb1 is absent.
        Assert.Equal({"", "Windows 7", "==========", Repository.Download & "windows6.1-kb2-x64.msu", Repository.Download & "windows6.1-kb3-x64.cab", Repository.Download & "windows6.1-kb4-x64.exe"}, lines.Skip(1))
    End Sub

    <Fact>
    Public Sub ExportSuperseded_ScansThenWritesBothReports()
        ' The superseded export runs a scan against the standard catalogue, where u3 supersedes
        ' u2.
        Catalogue.Write()
        Dim report = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Gui.Files.Enqueue({report & ".txt"})
        Gui.Run(Sub()
                    Gui.Main.Show()
                    Gui.Main.SupersededToolStripMenuItem.PerformClick()
                End Sub)
        ' Dates are written as yyyy/MM/dd. This first report lists each superseded KB with the
        ' updates that supersede it, each under its category "Windows 8.1".
        Assert.Equal("Superseded Updates" & vbCrLf & vbCrLf & "KB1000002 (2014/06/10) superseded by following Updates:" & vbCrLf & vbTab & "Windows 8.1 | Cumulative Update (KB1000003) (2014/08/12)", File.ReadAllText(report & ".txt"))
        ' The second report, named with "_2", turns the relation around and lists each superseding
        ' KB with the updates it replaces.
        Assert.Equal("Superseded Updates" & vbCrLf & vbCrLf & "KB1000003 (2014/08/12) supersede following Updates:" & vbCrLf & vbTab & "Windows 8.1 | Update (KB1000002) (2014/06/10)", File.ReadAllText(report & "_2.txt"))
    End Sub

    <Fact>
    Public Sub Categorize_CopiesAndCleanUp_MovesTheDownloadedUpdates()
        Gui.Run(Sub()
                    Dim folder = Download()
                    Gui.Main.ToolsCategorizeToolStripMenuItem.PerformClick()
                    Assert.True(File.Exists(Path.Combine(folder, "Windows 7", "Security Updates", "windows6.1-kb3-x64.cab")))
                    ' Categorize copies only files at their listed size, so the short kb4 is not
                    ' copied and the originals stay in place.
                    Assert.False(File.Exists(Path.Combine(folder, "Windows 7", "Security Updates", "windows6.1-kb4-x64.exe")))
                    Assert.True(File.Exists(Path.Combine(folder, "windows6.1-kb3-x64.cab")))
                    Gui.Main.ToolsCleanUpToolStripMenuItem.PerformClick()
                    ' The path is compared with "\" replaced by "/", because the program may build
                    ' it with "\" while Path.Combine here uses the platform separator.
                    Assert.Equal(Path.Combine(folder, "cleanup_updates"), Gui.Main.ToolStripLocation.Text.Replace("\", "/"))
                    Assert.Equal({"windows6.1-kb2-x64.msu", "windows6.1-kb3-x64.cab"}, Repository.Names(Gui.Main.ToolStripLocation.Text))
                    Assert.True(File.Exists(Path.Combine(folder, "windows6.1-kb4-x64.exe")))
                    ' Clean up moves kb2 and kb3 into cleanup_updates and makes that the location.
                    ' kb4 stays behind in the old folder, so its row is now uncoloured.
                    Assert.Equal({Color.LightGreen, Color.LightGreen, Color.Empty}, Colours())
                End Sub)
    End Sub
End Class

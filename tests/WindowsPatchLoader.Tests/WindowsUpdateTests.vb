Imports System.Reflection

''' <summary>Start, the Windows Update searches, the list filters, the grid checks and About.</summary>
Public Class WindowsUpdateTests

    Private Shared Sub Raise(method As String, args As EventArgs)
        ' Calls the grid's protected On* method through reflection. The grid then raises its event
        ' as if clicked, without any mouse input. This must run on the UI thread.
        GetType(DataGridView).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Gui.Main.MainDataGridView, {args})
    End Sub

    <Fact>
    Public Sub Start_AddsAndRegistersTheServiceThenReportsItEnabled()
        Dim folder = Catalogue.Write()
        Gui.Run(Sub()
                    ' Closing disposes the default Main instance, so the next access creates a new
                    ' one and runs its start-up again. The first start reports the service as
                    ' added, the second as enabled.
                    Gui.Main.Close()
                    Gui.Main.Show()
                    Assert.Equal("Microsoft Update Service added.", Gui.Main.ToolStripLabel2.Text)
                    ' The download location starts as the current directory.
                    Assert.Equal(Directory.GetCurrentDirectory(), Gui.Main.ToolStripLocation.Text)
                    Gui.Main.Close()
                    Gui.Main.Show()
                    Assert.Equal("Microsoft Update Service enabled.", Gui.Main.ToolStripLabel2.Text)
                End Sub)
        ' After both starts, the services file holds a single line: the identifier and True.
        Assert.Equal({"7971f918-a847-4430-9279-4a52d1efe18d;True"}, File.ReadAllLines(Path.Combine(folder, "catalogue.xml.services")))
    End Sub

    <Fact>
    Public Sub WindowsUpdate_ListsTheUpdatesToInstallAndFillsTheCategoryMenu()
        Catalogue.Write()
        Gui.Click(Function() Gui.Main.WindowsUpdateToolStripMenuItem)
        Gui.Run(Sub()
                    Assert.Equal({"windows8.1-kb1000001-x64.msu", "windows8.1-kb1000003-x64.cab", "windows8.1-kb1000003-x64-express.exe", "Net Driver_netdriver_0000000000000000000000000000000000000007.cab"}, Catalogue.Listed())
                    ' Header format is checked/total and the size. The four sizes 500 + 2000 +
                    ' 3000 + 6000 = 11500 bytes, and 11500 / 1024 = 11.23 KB.
                    Assert.Equal("Updates: 4/4   (11.23 KB)", Gui.Main.MainDataGridView.Columns(7).HeaderText)
                    ' Two categories are listed. Windows 8.1 has 3 updates, all under Security
                    ' Updates.
                    Assert.Equal("Category (2)", Gui.Main.CategoryToolStripMenuItem.Text)
                    Dim windows = CType(Gui.Main.CategoryToolStripMenuItem.DropDownItems(1), ToolStripMenuItem)
                    Assert.Equal("Windows 8.1 (3)", windows.Text)
                    Assert.Equal("Security Updates (3)", windows.DropDownItems(0).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub WindowsUpdate_ListsEveryFileOfAnUpdate()
        Dim folder = Catalogue.Write(), updates = Catalogue.Standard()
        ' A second download is added to the last update. Both of its files then get rows, each
        ' named with the update's title.
        updates.Elements("Update").Last().Add(<Download>http://download.windowsupdate.com/m/netdriver-inf_0000000000000000000000000000000000000008.cab</Download>)
        updates.Save(Path.Combine(folder, "catalogue.xml"))
        Gui.Click(Function() Gui.Main.WindowsUpdateToolStripMenuItem)
        ' The last update's rows come after the three other rows, hence Skip(3).
        Gui.Run(Sub() Assert.Equal({"Net Driver_netdriver_0000000000000000000000000000000000000007.cab", "Net Driver_netdriver-inf_0000000000000000000000000000000000000008.cab"}, Catalogue.Listed().Skip(3)))
    End Sub

    <Fact>
    Public Sub InstalledUpdates_ListsTheInstalledSoftware()
        Catalogue.Write()
        Gui.Click(Function() Gui.Main.InstalledUpdatesToolStripMenuItem)
        Gui.Run(Sub() Assert.Equal({"office2013sp1-kb1000005-x86.exe"}, Catalogue.Listed()))
    End Sub

    <Fact>
    Public Sub SupersededUpdates_ListsOnlyTheSupersededOnes()
        Catalogue.Write()
        Gui.Click(Function() Gui.Main.SupersededUpdatesToolStripMenuItem)
        Gui.Run(Sub() Assert.Equal({"windows8.1-kb1000002-x64.cab"}, Catalogue.Listed()))
    End Sub

    <Fact>
    Public Sub Scan_ShowsTheSearchErrorAndSearchesAnewOnTheNextCall()
        Dim folder = Catalogue.Write()
        ' Without catalogue.xml the search fails and shows an error naming the file.
        File.Delete(Path.Combine(folder, "catalogue.xml"))
        Gui.Messages.Clear()
        Gui.Click(Function() Gui.Main.WindowsUpdateToolStripMenuItem)
        Gui.Run(Sub() Assert.Empty(Catalogue.Listed()))
        Assert.Contains("catalogue.xml", Assert.Single(Gui.Messages))
        ' After the file is restored, the next click searches again and lists all 4. The failed
        ' search is not kept.
        Catalogue.Standard().Save(Path.Combine(folder, "catalogue.xml"))
        Gui.Click(Function() Gui.Main.WindowsUpdateToolStripMenuItem)
        Gui.Run(Sub() Assert.Equal(4, Catalogue.Listed().Count))
    End Sub

    <Fact>
    Public Sub Filters_ListTheChosenPartOfTheResults()
        Catalogue.Write()
        Gui.Click(Function() Gui.Main.WindowsUpdateToolStripMenuItem)
        Gui.Run(Sub()
                    Gui.Main.CabinetFilescabToolStripMenuItem.PerformClick()
                    Assert.Equal({"windows8.1-kb1000003-x64.cab", "Net Driver_netdriver_0000000000000000000000000000000000000007.cab"}, Catalogue.Listed())
                    Gui.Main.ExecutableFilesexeToolStripMenuItem.PerformClick()
                    Assert.Equal({"windows8.1-kb1000003-x64-express.exe"}, Catalogue.Listed())
                    ' The first category holds only the net driver.
                    Gui.Main.CategoryToolStripMenuItem.DropDownItems(0).PerformClick()
                    Assert.Equal({"Net Driver_netdriver_0000000000000000000000000000000000000007.cab"}, Catalogue.Listed())
                    Dim windows = CType(Gui.Main.CategoryToolStripMenuItem.DropDownItems(1), ToolStripMenuItem)
                    windows.DropDownItems(0).PerformClick()
                    Assert.Equal(3, Catalogue.Listed().Count)
                    ' Setting the text filters the list at once, by the given text in the names.
                    Gui.Main.SearchToolStripTextBox.Text = "kb1000003"
                    Assert.Equal({"windows8.1-kb1000003-x64.cab", "windows8.1-kb1000003-x64-express.exe"}, Catalogue.Listed())
                    Gui.Main.SearchToolStripTextBox.Text = ""
                    Gui.Main.AllUpdatesToolStripMenuItem.PerformClick()
                    Assert.Equal(4, Catalogue.Listed().Count)
                End Sub)
    End Sub

    <Fact>
    Public Sub Grid_ChecksAndUnchecksRowsAndCountsThemInTheHeader()
        Catalogue.Write()
        Gui.Click(Function() Gui.Main.WindowsUpdateToolStripMenuItem)
        Gui.Run(Sub()
                    Dim grid = Gui.Main.MainDataGridView
                    ' A click on row 0's check cell unchecks it. 11500 − 3000 = 8500 bytes, and
                    ' 8500 / 1024 = 8.30 KB.
                    Raise("OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
                    Assert.Equal("Updates: 3/4   (8.30 KB)", grid.Columns(7).HeaderText)
                    ' Starting from 3 of 4 checked, this leaves none checked, and Download is
                    ' turned off with nothing selected.
                    Gui.Main.CheckAllToolStripMenuItem.PerformClick()
                    Assert.Equal("Updates: 0/4   (0 Bytes)", grid.Columns(7).HeaderText)
                    Assert.False(Gui.Main.ToolStripDownload.Enabled)
                    ' A double click on row 1 and Check on row 2 check those two rows. Together
                    ' they are 2500 bytes, and 2500 / 1024 = 2.44 KB.
                    Raise("OnCellDoubleClick", New DataGridViewCellEventArgs(3, 1))
                    grid.CurrentCell = grid(3, 2)
                    Gui.Main.CheckToolStripMenuItem.PerformClick()
                    Assert.Equal("Updates: 2/4   (2.44 KB)", grid.Columns(7).HeaderText)
                    Assert.True(Gui.Main.ToolStripDownload.Enabled)
                    ' After a click on the header of column 5, the byte sizes in column 6 come out
                    ' in ascending order.
                    Raise("OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(5, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                    Assert.Equal({500L, 2000L, 3000L, 6000L}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CLng(r.Cells(6).Value)))
                End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsNameAndVersionAndCloses()
        Dim shown As String = Nothing
        ' About opens a modal Info form, which Gui.Answer passes to this handler.
        Gui.Other = Function(form)
                        Dim info = TryCast(form, Global.WindowsPatchLoader.Info)
                        If info Is Nothing Then Return False
                        shown = info.lblProduct.Text & " " & info.lblVersion.Text
                        ' OK closes the form, so the PerformClick below can return.
                        info.btnOK.PerformClick()
                        Return True
                    End Function
        Gui.Run(Sub()
                    Gui.Main.Show()
                    Gui.Main.AboutToolStripMenuItem.PerformClick()
                End Sub)
        ' The labels give the product name and "Version" followed by the version number.
        Assert.Equal("WindowsPatchLoader Version 1.0.0.0", shown)
    End Sub
End Class

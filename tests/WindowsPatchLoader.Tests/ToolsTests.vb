''' <summary>The Tools menu's unpackers (bundled 7za, expand.exe, explorer.exe) and the Exclude entry.</summary>
Public Class ToolsTests

    ''' <summary>Runs a packer (gcab, 7za) in the folder.</summary>
    Private Shared Sub Pack(folder As String, program As String, args As String)
        ' Redirecting output requires UseShellExecute to be False.
        Using proc = Process.Start(New ProcessStartInfo(program, args) With {.WorkingDirectory = folder, .UseShellExecute = False, .RedirectStandardOutput = True})
            ' The output is read to the end before waiting, so a full output pipe cannot keep the
            ' packer from exiting.
            proc.StandardOutput.ReadToEnd()
            proc.WaitForExit()
            Assert.Equal(0, proc.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub MsuCab_ExtractsTheWindowsCabinetsOfEverySelectedPackage()
        ' Each file holds its own name. The content check below can therefore tell which file was
        ' extracted.
        Dim dir = Repository.Folder("Windows6.1-KB1-x64.cab", "Windows8-RT-KB2-x86.cab", "WSUSSCAN.cab", "KB1.xml")
        ' The first package is compressed (-z) and the second is not. The extractor must handle
        ' both kinds.
        Pack(dir, "gcab", "-c -z Windows6.1-KB1-x64.msu Windows6.1-KB1-x64.cab WSUSSCAN.cab KB1.xml")
        Pack(dir, "gcab", "-c Windows8-RT-KB2-x86.msu Windows8-RT-KB2-x86.cab WSUSSCAN.cab")
        Gui.Click(Function() Gui.Main.ToolsMSUCABToolStripMenuItem, Path.Combine(dir, "Windows6.1-KB1-x64.msu"), Path.Combine(dir, "Windows8-RT-KB2-x86.msu"))
        ' Results go to WindowsPatchLoader/MSU_CAB beside the packages. Only the Windows cabinets
        ' are expected there, not WSUSSCAN.cab or KB1.xml.
        Dim result = Path.Combine(dir, "WindowsPatchLoader", "MSU_CAB")
        Assert.Equal({"Windows6.1-KB1-x64.cab", "Windows8-RT-KB2-x86.cab"}, Repository.Names(result))
        Assert.Equal("Windows6.1-KB1-x64.cab", File.ReadAllText(Path.Combine(result, "Windows6.1-KB1-x64.cab")))
        ' The status label is read inside Gui.Run, on the UI thread that owns the control.
        Gui.Run(Sub() Assert.Equal("Ready", Gui.Main.ToolStripLabel2.Text))
    End Sub

    <Fact>
    Public Sub CabMsp_ExtractsThePatchFiles()
        Dim dir = Repository.Folder("office-kb3.msp", "readme.txt")
        Pack(dir, "gcab", "-c -z office.cab office-kb3.msp readme.txt")
        Gui.Click(Function() Gui.Main.ToolsCABMSPToolStripMenuItem, Path.Combine(dir, "office.cab"))
        ' Only the .msp file is expected; readme.txt from the same cabinet is left out.
        Assert.Equal({"office-kb3.msp"}, Repository.Names(Path.Combine(dir, "WindowsPatchLoader", "CAB_MSP")))
    End Sub

    <Fact>
    Public Sub NVidiaDriver_ExtractsTheDriverAndExpandsItsCompressedFiles()
        Dim dir = Repository.Folder("Display.Driver/nvlddmkm.sys", "Display.Driver/nvapi.dll", "Display.Driver/setup.cfg", "readme.txt")
        ' Each driver file is packed into a cabinet named with a trailing underscore. The
        ' originals are then deleted, so the archive holds only the compressed forms.
        Pack(Path.Combine(dir, "Display.Driver"), "gcab", "-c -z nvlddmkm.sy_ nvlddmkm.sys")
        Pack(Path.Combine(dir, "Display.Driver"), "gcab", "-c -z nvapi.dl_ nvapi.dll")
        File.Delete(Path.Combine(dir, "Display.Driver", "nvlddmkm.sys"))
        File.Delete(Path.Combine(dir, "Display.Driver", "nvapi.dll"))
        ' The 7z archive is named .exe, like a self-extracting driver package.
        Pack(dir, "7za", "a -t7z driver.exe Display.Driver readme.txt")
        Gui.Click(Function() Gui.Main.ToolsNVidiaDriverToolStripMenuItem, Path.Combine(dir, "driver.exe"))
        Dim result = Path.Combine(dir, "WindowsPatchLoader", "nvidia")
        ' The compressed files come back under their full names, setup.cfg is copied as it is, and
        ' readme.txt outside Display.Driver is skipped.
        Assert.Equal({"nvapi.dll", "nvlddmkm.sys", "setup.cfg"}, Repository.Names(result))
        ' The content is the original file's name, which shows the file was expanded from its
        ' cabinet.
        Assert.Equal("Display.Driver/nvlddmkm.sys", File.ReadAllText(Path.Combine(result, "nvlddmkm.sys")))
    End Sub

    <Fact>
    Public Sub ExeCab_ExtractsTheWindowsCabinets()
        Dim dir = Repository.Folder("Windows6.1-KB4-x64.cab", "setup.ini")
        Pack(dir, "7za", "a -t7z package.exe Windows6.1-KB4-x64.cab setup.ini")
        Gui.Click(Function() Gui.Main.ToolsEXECABToolStripMenuItem, Path.Combine(dir, "package.exe"))
        Assert.Equal({"Windows6.1-KB4-x64.cab"}, Repository.Names(Path.Combine(dir, "WindowsPatchLoader", "EXE_CAB")))
    End Sub

    <Fact>
    Public Sub Exclude_AddsTheNameOnceAndGreysTheRow()
        ' exclude.txt is read relative to the current directory. Deleting it starts the test with
        ' no excluded names.
        File.Delete("exclude.txt")
        ' Two x64 updates of 5 bytes each, in the order kb99, kb98.
        Repository.Dat("windows8.1.dat", "windows8.1-kb99-x64.msu", "x64", 5, "windows8.1-kb98-x64.msu", "x64", 5)
        Gui.Messages.Clear()
        Gui.Run(Sub()
                    Gui.Main.Show()
                    Gui.Main.Windows81X64ToolStripMenuItem.PerformClick()
                    ' The current cell is in row 0 (kb99), the row that Exclude acts on.
                    Gui.Main.MainDataGridView.CurrentCell = Gui.Main.MainDataGridView(7, 0)
                    Gui.Main.ExcludeToolStripMenuItem.PerformClick()
                    Assert.Equal(Color.LightGray, Gui.Main.MainDataGridView.Rows(0).DefaultCellStyle.BackColor)
                    ' A second Exclude on the same row only reports that the name already exists.
                    ' The file keeps a single line.
                    Gui.Main.ExcludeToolStripMenuItem.PerformClick()
                    Gui.Main.AllUpdatesToolStripMenuItem.PerformClick()
                    ' After relisting, the excluded row is still grey and the other row keeps the
                    ' default color.
                    Assert.Equal({Color.LightGray, Color.Empty}, Gui.Main.MainDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DefaultCellStyle.BackColor))
                    ' The excluded row is left unchecked in column 0.
                    Assert.False(CBool(Gui.Main.MainDataGridView(0, 0).Value))
                End Sub)
        ' The name is stored without its .msu extension and ends with CRLF.
        Assert.Equal("windows8.1-kb99-x64" & vbCrLf, File.ReadAllText("exclude.txt"))
        Assert.Equal({"windows8.1-kb99-x64 is already exists"}, Gui.Messages)
    End Sub
End Class

Imports System.Reflection
Imports System.Threading
Imports Wizard = WindowsPatchLoader.Integration

''' <summary>The Integration wizard: its lists, the summary and Integrate.</summary>
Public Class IntegrationTests

    ''' <summary>
    ''' Reads the cell at the given index of every row as text, in row order. Every such cell must
    ''' hold a value, because ToString is called on it.
    ''' </summary>
    Private Shared Function Column(grid As DataGridView, index As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(index).Value.ToString).ToArray()
    End Function

    ''' <summary>Opens the wizard from the menu and runs the steps inside it, then closes it.</summary>
    Private Shared Sub InWizard(steps As Action(Of Wizard))
        ' The wizard sets this from the UI thread, inside its own modal loop. It is read only
        ' after Gui.Run has returned.
        Dim failure As Exception = Nothing
        ' Gui.Answer calls this for visible modal forms of the program and clears Other once it
        ' returns True. So only the first wizard is taken, and other modal forms are left
        ' untouched.
        Gui.Other = Function(form)
                        Dim wizard = TryCast(form, Wizard)
                        If wizard Is Nothing Then Return False
                        ' The steps are posted rather than run inside the timer's Tick handler.
                        ' They then run from the wizard's modal message loop, where their own
                        ' dialogs can still be answered by later ticks.
                        wizard.BeginInvoke(New MethodInvoker(Sub()
                                                                 Try
                                                                     steps(wizard)
                                                                 Catch ex As Exception
                                                                     ' The exception is kept instead of thrown, so that
                                                                     ' the wizard is still closed below and the modal
                                                                     ' call returns.
                                                                     failure = ex
                                                                 End Try
                                                                 ' Closing ends the modal wizard. PerformClick
                                                                 ' returns only then, which lets the action passed to
                                                                 ' Gui.Run finish.
                                                                 wizard.Close()
                                                             End Sub))
                        Return True
                    End Function
        Gui.Run(Sub()
                    Gui.Main.Show()
                    ' Blocks on the UI thread until the wizard has been shown, driven and closed.
                    Gui.Main.ToolStripMenuItemIntegration.PerformClick()
                    ' Checks that Main is visible again after the wizard has closed. The steps in
                    ' the next test check that it is hidden while the wizard is open.
                    Assert.True(Gui.Main.Visible)
                End Sub)
        ' The exception is wrapped with the same message, so a failed assertion inside the wizard
        ' fails this test.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    <Fact>
    Public Sub Lists_AddNoDuplicatesRenumberAndTakeOneInternetExplorer()
        ' The files folder holds no sources/install.wim and is refused as an installation folder.
        ' The source folder, which has one, is accepted.
        Dim source = Repository.Folder("sources/install.wim"), files = Repository.Folder("u1.msu", "u2.msu", "d1/a.inf", "d1/a.sys", "d2/b.inf", "ie11.msu", "ie-patch.msu")
        Dim f = Function(name As String) Path.Combine(files, name)
        InWizard(Sub(wizard)
                     Assert.False(Gui.Main.Visible)
                     Gui.Messages.Clear()
                     ' The folder dialog opened by the search button takes this entry, and its
                     ' path is answer(0).
                     Gui.Files.Enqueue({files})
                     wizard.btnStartSearch.PerformClick()
                     ' Reading Messages(0) is reliable because the list was cleared just before.
                     Assert.Contains("Windows installation folder is not detected!", Gui.Messages(0))
                     Assert.False(wizard.btnUpdates.Enabled)
                     Gui.Files.Enqueue({source})
                     wizard.btnStartSearch.PerformClick()
                     Assert.True(wizard.btnDrivers.Enabled)
                     Assert.False(wizard.btnFinish.Enabled)

                     Gui.Files.Enqueue({f("u1.msu"), f("u2.msu")})
                     wizard.ToolStripButtonUpdatesAdd.PerformClick()
                     Gui.Files.Enqueue({f("u2.msu")})
                     ' Adding u2.msu a second time leaves the list unchanged, so duplicates are
                     ' skipped.
                     wizard.ToolStripButtonUpdatesAdd.PerformClick()
                     Assert.Equal({f("u1.msu"), f("u2.msu")}, Column(wizard.DataGridViewUpdates, 1))
                     ' Selects a cell of row 0 (u1.msu) so that Remove deletes it. Re-adding
                     ' u1.msu then puts it last, and column 0 is renumbered 1, 2.
                     wizard.DataGridViewUpdates.CurrentCell = wizard.DataGridViewUpdates(1, 0)
                     wizard.ToolStripButtonUpdatesRemove.PerformClick()
                     Gui.Files.Enqueue({f("u1.msu")})
                     wizard.ToolStripButtonUpdatesAdd.PerformClick()
                     Assert.Equal({f("u2.msu"), f("u1.msu")}, Column(wizard.DataGridViewUpdates, 1))
                     Assert.Equal({"1", "2"}, Column(wizard.DataGridViewUpdates, 0))
                     Assert.Equal(Color.LightGreen, wizard.btnUpdates.BackColor)
                     ' Finish is off before any update is added (checked earlier) and on
                     ' afterwards.
                     Assert.True(wizard.btnFinish.Enabled)

                     Gui.Files.Enqueue({f("d1/a.inf"), f("d1/a.sys")})
                     wizard.ToolStripButtonDriversAdd.PerformClick()
                     Gui.Files.Enqueue({f("d2/b.inf")})
                     wizard.ToolStripButtonDriversAdd.PerformClick()
                     ' Each driver row holds the folder of the chosen files. Both d1 files give
                     ' one row, d1.
                     Assert.Equal({f("d1"), f("d2")}, Column(wizard.DataGridViewDrivers, 1))

                     Gui.Files.Enqueue({f("ie11.msu")})
                     wizard.ToolStripButtonIEAdd.PerformClick()
                     Gui.Files.Enqueue({f("ie-patch.msu")})
                     wizard.ToolStripButtonIEAddPatch.PerformClick()
                     Gui.Messages.Clear()
                     ' The dialog queue is empty here, so even if a file dialog opened, it would
                     ' be cancelled. The only expected effect is the refusal message.
                     wizard.ToolStripButtonIEAdd.PerformClick()
                     Assert.Equal("Only one Internet Explorer version can be added.", Gui.Messages.Last())
                     Assert.Equal({"IE", "Patch"}, Column(wizard.DataGridViewIE, 2))

                     wizard.ToolStripButtonDriversClear.PerformClick()
                     Assert.Equal(Color.LightSkyBlue, wizard.btnDrivers.BackColor)
                     wizard.btnFinish.PerformClick()
                     ' Expected summary: 2 updates, 0 drivers after Clear, and 2 IE entries (the
                     ' main file and the patch). Total 2 + 0 + 2 = 4, and the IE name is ie11, the
                     ' file name without .msu.
                     Assert.Equal({"2", "0", "2", "4", "ie11"}, {wizard.lblFinishUpdatesCount.Text, wizard.lblFinishDriversCount.Text, wizard.lblFinishIECountValue.Text, wizard.lblFinishTotalCount.Text, wizard.lblFinishIENameValue.Text})
                 End Sub)
    End Sub

    <Fact>
    Public Sub Integrate_BuildsTheWorkFolderAndPrepareScript()
        Dim source = Repository.Folder("sources/install.wim", "boot/etfsboot.com", "efi/microsoft/boot/efisys.bin")
        Dim files = Repository.Folder("u1.msu", "u2.cab", "d1/a.inf", "d1/a.sys", "d2/b.inf", "ie11.msu", "ie-patch.msu", "ie-lp.msu")
        Dim temp = Repository.Folder()
        Dim f = Function(name As String) Path.Combine(files, name)
        InWizard(Sub(wizard)
                     Gui.Files.Enqueue({source})
                     wizard.btnStartSearch.PerformClick()
                     ' Each pair holds the files for one dialog and the button that opens it.
                     ' Enqueuing just before each click keeps every dialog matched to its own
                     ' files.
                     For Each pick In {({f("u1.msu"), f("u2.cab")}, wizard.ToolStripButtonUpdatesAdd), ({f("d1/a.inf"), f("d1/a.sys")}, wizard.ToolStripButtonDriversAdd),
                                       ({f("d2/b.inf")}, wizard.ToolStripButtonDriversAdd), ({f("ie11.msu")}, wizard.ToolStripButtonIEAdd),
                                       ({f("ie-patch.msu")}, wizard.ToolStripButtonIEAddPatch), ({f("ie-lp.msu")}, wizard.ToolStripButtonIEAddLP)}
                         Gui.Files.Enqueue(pick.Item1)
                         pick.Item2.PerformClick()
                     Next
                     wizard.btnFinish.PerformClick()
                     ' The temporary-folder dialog takes temp, so the work folder is built under
                     ' it.
                     Gui.Files.Enqueue({temp})
                     wizard.btnFinishTemp.PerformClick()
                     ' The label holds a double quote and a percent sign. The check on script(27)
                     ' expects the label WINDVD, without either.
                     wizard.tbxFinishDVDLabel.Text = "WIN""DVD%"
                     ' Index 2 of the image list must appear as /index:3 in the Mount-Wim line.
                     wizard.cbxFinishWIM.SelectedIndex = 2
                     wizard.btnFinishIntegrate.PerformClick()
                     ' Integrate runs on the thread held in the private _Thread field. WaitFor
                     ' keeps handling UI messages while it polls, and fails after 30 seconds.
                     Dim worker = CType(GetType(Wizard).GetField("_Thread", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(wizard), Thread)
                     Gui.WaitFor(Function() Not worker.IsAlive)
                 End Sub)
        Dim work = Path.Combine(temp, "WindowsPatchLoader")
        ' Paths are made relative to the work folder and sorted ordinally. Uppercase "CDIMAGE.exe"
        ' therefore sorts before the lowercase names.
        Dim listed = Directory.GetFiles(work, "*", SearchOption.AllDirectories).Select(Function(p) p.Substring(work.Length + 1)).OrderBy(Function(p) p, StringComparer.Ordinal)
        ' Expected layout: update files copied flat, each driver folder kept by name, IE files
        ' split into main, patch and lp, and the source tree copied under winsetup.
        Assert.Equal({"CDIMAGE.exe", "drivers/d1/a.inf", "drivers/d1/a.sys", "drivers/d2/b.inf", "ie/lp/ie-lp.msu", "ie/main/ie11.msu", "ie/patch/ie-patch.msu", "prepare.cmd",
                      "updates/u1.msu", "updates/u2.cab", "winsetup/boot/etfsboot.com", "winsetup/efi/microsoft/boot/efisys.bin", "winsetup/sources/install.wim"}, listed)
        Dim script = File.ReadAllLines(Path.Combine(work, "prepare.cmd"))
        Dim dism = """C:\Windows\System32\Dism.exe"" "
        Assert.Equal({dism & "/Cleanup-Wim", dism & "/Mount-Wim /WimFile:%source% /index:3 /MountDir:%mount%", "IF %ERRORLEVEL% NEQ 0 GOTO END",
                      dism & "/Image:%mount% /Add-Driver /driver:%drivers% /recurse", "IF %ERRORLEVEL% NEQ 0 GOTO END",
                      dism & "/Image:%mount% /Add-Package /PackagePath:%updates%", "IF %ERRORLEVEL% NEQ 0 GOTO END",
                      dism & "/Image:%mount% /Add-Package /PackagePath:%ie_main%", "IF %ERRORLEVEL% NEQ 0 GOTO END",
                      dism & "/Image:%mount% /Add-Package /PackagePath:%ie_lp%", "IF %ERRORLEVEL% NEQ 0 GOTO END",
                      dism & "/Image:%mount% /Add-Package /PackagePath:%ie_patch%", "IF %ERRORLEVEL% NEQ 0 GOTO END",
                      dism & "/Unmount-Wim /MountDir:%mount% /commit", "IF %ERRORLEVEL% NEQ 0 GOTO END"}, script.Skip(12).Take(15))
        ' The source variable points at the install.wim copied into the work folder, not at the
        ' chosen source folder.
        Assert.Contains("set source=""" & temp & "\WindowsPatchLoader\winsetup\sources\install.wim""", script)
        ' script(27) follows directly after the 15 lines above (12 + 15). It builds the ISO from
        ' winsetup into win_dvd.iso, with the cleaned label.
        Assert.Contains(" -o -l""WINDVD"" """ & temp & "\WindowsPatchLoader\winsetup"" """ & temp & "\WindowsPatchLoader\win_dvd.iso""", script(27))
    End Sub
End Class

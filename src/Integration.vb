' Drives a wizard that rebuilds a Windows installation folder with added updates, driver folders
' and Internet Explorer packages, then writes it out as an ISO. Navigator buttons choose which
' panel fills the content area. The Start step accepts a folder only if it has
' sources\install.wim, and that unlocks the other steps. Each list edit calls UpdateCounter, which
' recolours and enables the navigator through ButtonManagement. The three grids hold the shared
' state: column 0 is a 1-based row number, column 1 a path and, in the IE grid, column 2 a type
' tag. Integrate makes Prepare stage files under the temp folder's WindowsPatchLoader directory
' and write prepare.cmd, and a worker thread then runs that script elevated.
Imports System.Threading

Public Class Integration
    ''' <summary>
    ''' Holds the worker that Prepare starts to run Integrate. Each Integrate click replaces it with
    ''' a new thread, and nothing in this class waits on it.
    ''' </summary>
    Private _Thread As Thread

    ''' <summary>
    ''' Setting the temp textbox here raises tbxFinishTemp_TextChanged, which enables the Integrate
    ''' button whenever the default temp path is non-empty.
    ''' </summary>
    Private Sub Integration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BannerManagement("Welcome to Integration Menu")
        PanelManagement(PanelWelcome)

        tbxFinishTemp.Text = My.Computer.FileSystem.SpecialDirectories.Temp
    End Sub

    ''' <summary>
    ''' Closing this wizard brings the Main form back into view.
    ''' </summary>
    Private Sub Integration_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Main.Show()
    End Sub

#Region "NAVIGATOR"

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        BannerManagement("Welcome to Integration Menu")
        PanelManagement(PanelWelcome)
    End Sub

    Private Sub btnUpdates_Click(sender As Object, e As EventArgs) Handles btnUpdates.Click
        BannerManagement("Updates Menu")
        PanelManagement(PanelUpdates)
    End Sub

    Private Sub btnDrivers_Click(sender As Object, e As EventArgs) Handles btnDrivers.Click
        BannerManagement("Drivers Menu")
        PanelManagement(PanelDrivers)
    End Sub

    Private Sub btnIE_Click(sender As Object, e As EventArgs) Handles btnIE.Click
        BannerManagement("Internet Explorer Menu")
        PanelManagement(PanelIE)
    End Sub

    ''' <summary>
    ''' Each count is a plain row count, so the IE figure includes patch and language-pack rows as
    ''' well as the browser package.
    ''' </summary>
    Private Sub btnFinish_Click(sender As Object, e As EventArgs) Handles btnFinish.Click
        BannerManagement("Summary")
        lblFinishUpdatesCount.Text = DataGridViewUpdates.Rows.Count.ToString
        lblFinishDriversCount.Text = DataGridViewDrivers.Rows.Count.ToString
        lblFinishIECountValue.Text = DataGridViewIE.Rows.Count.ToString
        PanelManagement(PanelFinish)

        ' The name shown is the file name, without extension, of the row tagged "IE". With no such
        ' row the label keeps whatever text it had before.
        For index As Integer = 0 To DataGridViewIE.Rows.Count - 1
            If DataGridViewIE(2, index).Value.ToString = "IE" Then
                lblFinishIENameValue.Text = System.IO.Path.GetFileNameWithoutExtension(DataGridViewIE(1, index).Value.ToString)
            End If
        Next
    End Sub

#End Region

#Region "START"

    ''' <summary>
    ''' Lists and navigator are reset before the dialog opens, so cancelling it still leaves every
    ''' list empty and the navigator in state 0.
    ''' </summary>
    Private Sub btnStartSearch_Click(sender As Object, e As EventArgs) Handles btnStartSearch.Click
        Dim FBD As New FolderBrowserDialog
        FBD.Description = "Select installation folder."

        ' Clear all existing data
        DataGridViewUpdates.Rows.Clear()
        DataGridViewDrivers.Rows.Clear()
        DataGridViewIE.Rows.Clear()
        ButtonManagement(0)
        tbxFinishSourcePath.Text = ""

        If FBD.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' For example, choosing D:\Win7 is accepted only if D:\Win7\sources\install.wim
            ' exists. Prepare later copies this whole folder as the setup tree.
            If System.IO.File.Exists(FBD.SelectedPath + "\sources\install.wim") = True Then
                tbxFinishSourcePath.Text = FBD.SelectedPath
                ButtonManagement(1)

                ' PerformClick raises Click only on an enabled button, so ButtonManagement(1) has
                ' to run first. The Updates panel then opens as if the user had clicked it.
                btnUpdates.PerformClick()
                btnUpdates.Focus()
            Else
                MessageBox.Show("Windows installation folder is not detected!" + vbCrLf + "Please make sure 'install.wim' is inside sources folder.", "Error")
            End If
        End If
    End Sub

#End Region

#Region "UPDATES, DRIVERS, IE"

    Private Sub ToolStripButtonUpdatesAdd_Click(sender As Object, e As EventArgs) Handles ToolStripButtonUpdatesAdd.Click
        AddFiles(DataGridViewUpdates, "")
    End Sub

    Private Sub ToolStripButtonUpdatesRemove_Click(sender As Object, e As EventArgs) Handles ToolStripButtonUpdatesRemove.Click
        RemoveFiles(DataGridViewUpdates)
    End Sub

    Private Sub ToolStripButtonUpdatesClear_Click(sender As Object, e As EventArgs) Handles ToolStripButtonUpdatesClear.Click
        ' UpdateCounter runs after the clear so the navigator is recoloured. If the total drops to
        ' zero, it falls back to state 1 and disables Finish.
        DataGridViewUpdates.Rows.Clear()
        UpdateCounter()
    End Sub

    Private Sub ToolStripButtonDriversAdd_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDriversAdd.Click
        AddPaths(DataGridViewDrivers, "")
    End Sub

    Private Sub ToolStripButtonDriversRemove_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDriversRemove.Click
        RemoveFiles(DataGridViewDrivers)
    End Sub

    Private Sub ToolStripButtonDriversClear_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDriversClear.Click
        DataGridViewDrivers.Rows.Clear()
        UpdateCounter()
    End Sub

    ''' <summary>
    ''' Only one row tagged "IE" may exist, because Prepare installs the ie\main folder as a single
    ''' package step. Patches and language packs go through AddFiles instead.
    ''' </summary>
    Private Sub ToolStripButtonIEAdd_Click(sender As Object, e As EventArgs) Handles ToolStripButtonIEAdd.Click

        MessageBox.Show("The following are prerequisites for integrating IE" + vbCrLf +
                        "================================" + vbCrLf + vbCrLf +
                        "KB2670838 KB2639308 KB2533623 KB2731771 KB2729094 KB2786081")
        Dim isExists = False

        ' Check if IE is already added
        For index As Integer = 0 To DataGridViewIE.Rows.Count - 1
            If DataGridViewIE(2, index).Value.ToString = "IE" Then
                isExists = True
            End If
        Next

        ' Show add file dialog
        If isExists Then
            MessageBox.Show("Only one Internet Explorer version can be added.")
        Else
            Dim OFD As OpenFileDialog
            OFD = New OpenFileDialog
            OFD.Multiselect = False
            OFD.Filter = "All files (*.*)|*.*"

            If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' An empty grid gets the row directly. Either way, the renumbering loop below sets
                ' column 0 to 1..n.
                If DataGridViewIE.Rows.Count = 0 Then

                    ' Row values are the number, the full path and the tag "IE", which the
                    ' summary, Prepare and the duplicate scan all match on.
                    DataGridViewIE.Rows.Add(1, OFD.FileName, "IE")
                Else

                    For index As Integer = 0 To DataGridViewIE.Rows.Count - 1
                        If DataGridViewIE(2, index).Value.ToString = "IE" Then
                            isExists = True
                        End If
                    Next
                    If isExists = False Then DataGridViewIE.Rows.Add(1, OFD.FileName, "IE")

                End If

                For index As Integer = 0 To DataGridViewIE.Rows.Count - 1
                    DataGridViewIE(0, index).Value = index + 1
                Next

            End If

            ' Update Total Counter
            UpdateCounter()
        End If

    End Sub

    ''' <summary>
    ''' The "Patch" tag makes Prepare copy these files into ie\patch and add them as a separate DISM
    ''' step.
    ''' </summary>
    Private Sub ToolStripButtonIEAddPatch_Click(sender As Object, e As EventArgs) Handles ToolStripButtonIEAddPatch.Click
        AddFiles(DataGridViewIE, "Patch")
    End Sub

    ''' <summary>
    ''' The "LP" tag routes these files to ie\lp, which Prepare installs after the main IE package.
    ''' </summary>
    Private Sub ToolStripButtonIEAddLP_Click(sender As Object, e As EventArgs) Handles ToolStripButtonIEAddLP.Click
        AddFiles(DataGridViewIE, "LP")
    End Sub

    Private Sub ToolStripButtonIERemove_Click(sender As Object, e As EventArgs) Handles ToolStripButtonIERemove.Click
        RemoveFiles(DataGridViewIE)
    End Sub

    Private Sub ToolStripButtonIEClear_Click(sender As Object, e As EventArgs) Handles ToolStripButtonIEClear.Click
        DataGridViewIE.Rows.Clear()
        UpdateCounter()
    End Sub

#End Region

#Region "FINISH"

    ''' <summary>
    ''' All copying and script writing in Prepare runs on the UI thread. Only running the script
    ''' happens on a worker thread.
    ''' </summary>
    Private Sub btnFinishIntegrate_Click(sender As Object, e As EventArgs) Handles btnFinishIntegrate.Click
        Prepare()
    End Sub

#End Region

#Region "OTHER FUNCTIONS"

    ''' <summary>
    ''' Adds each selected file whose exact path is not already in column 1. A new row gets Count+1:
    ''' with 3 rows the next file is numbered 4. Renumbering afterwards keeps column 0 consecutive,
    ''' and UpdateCounter runs even when the dialog is cancelled.
    ''' </summary>
    Private Sub AddFiles(dgv As DataGridView, Optional typ As String = "")
        Dim OFD = New OpenFileDialog
        OFD.Multiselect = True
        OFD.Filter = "All files (*.*)|*.*"

        If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each item In OFD.FileNames
                ' Only as many values as the list has columns: Mono's Rows.Add throws on more.
                Dim AvailableItem = FindItem(dgv, item)
                If AvailableItem = False Then
                    dgv.Rows.Add(New Object() {dgv.Rows.Count + 1, item, typ}.Take(dgv.ColumnCount).ToArray())
                End If
            Next

            For index As Integer = 0 To dgv.Rows.Count - 1
                dgv(0, index).Value = index + 1
            Next
        End If

        UpdateCounter()
    End Sub

    ''' <summary>
    ''' Stores the folder of each chosen file rather than the file itself. Picking C:\drv\a.inf and
    ''' C:\drv\b.inf gives one row, "C:\drv": after the first is added, FindItem finds that folder
    ''' for the second.
    ''' </summary>
    Private Sub AddPaths(dgv As DataGridView, Optional typ As String = "")
        Dim OFD = New OpenFileDialog
        OFD.Multiselect = True
        OFD.Filter = "All files (*.*)|*.*"

        If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each item In OFD.FileNames
                Dim AvailableItem = FindItem(dgv, System.IO.Path.GetDirectoryName(item))
                If AvailableItem = False Then
                    dgv.Rows.Add(New Object() {dgv.Rows.Count + 1, System.IO.Path.GetDirectoryName(item), typ}.Take(dgv.ColumnCount).ToArray())
                End If
            Next

            For index As Integer = 0 To dgv.Rows.Count - 1
                dgv(0, index).Value = index + 1
            Next
        End If

        UpdateCounter()
    End Sub

    ''' <summary>
    ''' Does a linear scan of column 1 and returns False for an empty grid. Both AddFiles and
    ''' AddPaths rely on it to skip duplicates within one selection and across earlier ones.
    ''' </summary>
    Public Function FindItem(dgv As DataGridView, name As String) As Boolean
        For index As Integer = 0 To dgv.Rows.Count - 1
            ' Only the same path counts as already present.
            If dgv(1, index).Value.ToString = name Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Removes only the current row, one per click, even when several rows are selected. The
    ''' remaining rows are then renumbered from 1.
    ''' </summary>
    Private Sub RemoveFiles(dgv As DataGridView)
        If dgv.Rows.Count > 0 Then
            dgv.Rows.Remove(dgv.CurrentRow)
        End If

        For index As Integer = 0 To dgv.Rows.Count - 1
            dgv(0, index).Value = index + 1
        Next

        UpdateCounter()
    End Sub

    Public Sub BannerManagement(ByVal text As String)
        lblBanner.Text = text
    End Sub

    ''' <summary>
    ''' All five panels are hidden first, so only the requested one ends up visible.
    ''' </summary>
    Private Sub PanelManagement(ByVal panel As Panel)
        PanelWelcome.Hide()
        PanelUpdates.Hide()
        PanelDrivers.Hide()
        PanelIE.Hide()
        PanelFinish.Hide()

        ' Designer panels are placeholders sized 100x100. The shown panel fills the area right of
        ' the navigator and below the banner: at the designer's scale 180,70 and 604x492, since
        ' 180+604=784 and 70+492=562 match the client size. Mono scales the form up, so the area
        ' is taken from the scaled navigator, banner and client size.
        panel.Location = New Point(PanelNavigator.Right, PanelBanner.Bottom)
        panel.Size = New Size(ClientSize.Width - PanelNavigator.Right, ClientSize.Height - PanelBanner.Bottom)
        panel.Visible = True
    End Sub

    ''' <summary>
    ''' State 0 means no source folder yet: only Start is usable. State 1 means a valid source: the
    ''' lists can be edited but Finish stays disabled. State 2 means at least one item: non-empty
    ''' lists turn green and Finish is enabled. State 2 leaves Start's colour and the Enabled flags
    ''' of the other buttons as they were, and any other value changes nothing.
    ''' </summary>
    Private Sub ButtonManagement(ByVal state As Integer)
        If state = 0 Then
            btnStart.BackColor = Color.LightSkyBlue
            btnUpdates.BackColor = Color.Empty
            btnDrivers.BackColor = Color.Empty
            btnIE.BackColor = Color.Empty
            btnFinish.BackColor = Color.Empty

            btnUpdates.Enabled = False
            btnDrivers.Enabled = False
            btnIE.Enabled = False
            btnFinish.Enabled = False
        ElseIf state = 1 Then
            btnStart.BackColor = Color.LightGreen
            btnUpdates.BackColor = Color.LightSkyBlue
            btnDrivers.BackColor = Color.LightSkyBlue
            btnIE.BackColor = Color.LightSkyBlue
            btnFinish.BackColor = Color.Empty

            btnUpdates.Enabled = True
            btnDrivers.Enabled = True
            btnIE.Enabled = True
            btnFinish.Enabled = False
        ElseIf state = 2 Then
            btnUpdates.BackColor = Color.LightSkyBlue
            btnDrivers.BackColor = Color.LightSkyBlue
            btnIE.BackColor = Color.LightSkyBlue

            If DataGridViewUpdates.Rows.Count > 0 Then
                btnUpdates.BackColor = Color.LightGreen
            End If

            If DataGridViewDrivers.Rows.Count > 0 Then
                btnDrivers.BackColor = Color.LightGreen
            End If

            If DataGridViewIE.Rows.Count > 0 Then
                btnIE.BackColor = Color.LightGreen
            End If

            btnFinish.BackColor = Color.LightGreen
            btnFinish.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sums rows across all three lists. For example, 2 updates + 1 driver folder + 0 IE rows = 3
    ''' selects state 2, while a total of 0 selects state 1.
    ''' </summary>
    Private Sub UpdateCounter()
        Dim totalCount As Integer
        totalCount = totalCount + DataGridViewUpdates.Rows.Count
        totalCount = totalCount + DataGridViewDrivers.Rows.Count
        totalCount = totalCount + DataGridViewIE.Rows.Count
        lblFinishTotalCount.Text = totalCount.ToString

        If totalCount > 0 Then
            ButtonManagement(2)
        Else
            ButtonManagement(1)
        End If
    End Sub
#End Region

#Region "COMMANDS"

    ''' <summary>
    ''' Each run deletes and rebuilds the whole WindowsPatchLoader folder, so a previous run's
    ''' copies and ISO are lost. Any exception shows its message and ends the method before the
    ''' worker thread starts.
    ''' </summary>
    Private Sub Prepare()
        Dim item As System.IO.DirectoryInfo

        Dim prepareFile As String

        Try
            ' Delete old directory if exists
            If My.Computer.FileSystem.DirectoryExists(tbxFinishTemp.Text + "\WindowsPatchLoader") Then
                My.Computer.FileSystem.DeleteDirectory(tbxFinishTemp.Text + "\WindowsPatchLoader", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            ' Create directory
            My.Computer.FileSystem.CreateDirectory(tbxFinishTemp.Text + "\WindowsPatchLoader\winsetup")
            My.Computer.FileSystem.CreateDirectory(tbxFinishTemp.Text + "\WindowsPatchLoader\mount")
            My.Computer.FileSystem.CreateDirectory(tbxFinishTemp.Text + "\WindowsPatchLoader\updates")
            My.Computer.FileSystem.CreateDirectory(tbxFinishTemp.Text + "\WindowsPatchLoader\drivers")
            My.Computer.FileSystem.CreateDirectory(tbxFinishTemp.Text + "\WindowsPatchLoader\ie\main")
            My.Computer.FileSystem.CreateDirectory(tbxFinishTemp.Text + "\WindowsPatchLoader\ie\patch")
            My.Computer.FileSystem.CreateDirectory(tbxFinishTemp.Text + "\WindowsPatchLoader\ie\lp")

            ' Copy Windows Setup to Temp
            My.Computer.FileSystem.CopyDirectory(tbxFinishSourcePath.Text, tbxFinishTemp.Text + "\WindowsPatchLoader\winsetup", FileIO.UIOption.AllDialogs)

            ' Copy Updates
            For index As Integer = 0 To DataGridViewUpdates.Rows.Count - 1
                ' DirectoryInfo is used here only to split the path: C:\kb\x.msu is copied to
                ' updates\x.msu. Two files with the same name from different folders collide,
                ' because CopyFile does not overwrite by default and throws.
                item = New System.IO.DirectoryInfo(DataGridViewUpdates(1, index).Value.ToString)
                My.Computer.FileSystem.CopyFile(item.FullName, tbxFinishTemp.Text + "\WindowsPatchLoader\updates\" + item.Name)
            Next

            ' Copy Drivers
            For index As Integer = 0 To DataGridViewDrivers.Rows.Count - 1
                item = New System.IO.DirectoryInfo(DataGridViewDrivers(1, index).Value.ToString)
                ' Each driver folder becomes a subfolder named after its last segment. The DISM
                ' step uses /recurse, so nested folders are picked up.
                My.Computer.FileSystem.CopyDirectory(item.FullName, tbxFinishTemp.Text + "\WindowsPatchLoader\drivers\" + item.Name)
            Next

            ' Copy IE
            For index As Integer = 0 To DataGridViewIE.Rows.Count - 1
                ' The tag in column 2 decides the target subfolder. Rows with any other tag are
                ' not copied.
                item = New System.IO.DirectoryInfo(DataGridViewIE(1, index).Value.ToString)
                If DataGridViewIE(2, index).Value.ToString = "IE" Then
                    My.Computer.FileSystem.CopyFile(item.FullName, tbxFinishTemp.Text + "\WindowsPatchLoader\ie\main\" + item.Name)
                ElseIf DataGridViewIE(2, index).Value.ToString = "Patch" Then
                    My.Computer.FileSystem.CopyFile(item.FullName, tbxFinishTemp.Text + "\WindowsPatchLoader\ie\patch\" + item.Name)
                ElseIf DataGridViewIE(2, index).Value.ToString = "LP" Then
                    My.Computer.FileSystem.CopyFile(item.FullName, tbxFinishTemp.Text + "\WindowsPatchLoader\ie\lp\" + item.Name)
                End If
            Next

            ' Generate prepare.cmd
            prepareFile = My.Computer.FileSystem.CombinePath(tbxFinishTemp.Text, "WindowsPatchLoader\prepare.cmd")

            ' Save CDIMAGE.exe program into Temp
            My.Computer.FileSystem.WriteAllBytes(tbxFinishTemp.Text + "\WindowsPatchLoader\CDIMAGE.exe", My.Resources.CDIMAGE, False)

            ' Append is False only on this first write, which starts prepare.cmd fresh. Every
            ' later write appends one line.
            My.Computer.FileSystem.WriteAllText(prepareFile, "@ECHO OFF" + vbCrLf, False, System.Text.Encoding.ASCII)
            My.Computer.FileSystem.WriteAllText(prepareFile, "CLS" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "COLOR 0A" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, vbCrLf, True)
            ' The values are quoted inside the set commands, so %source% and the other variables
            ' expand with their quotes around paths that contain spaces.
            My.Computer.FileSystem.WriteAllText(prepareFile, "set source=" + """" + tbxFinishTemp.Text + "\WindowsPatchLoader\winsetup\sources\install.wim" + """" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "set mount=" + """" + tbxFinishTemp.Text + "\WindowsPatchLoader\mount" + """" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "set drivers=" + """" + tbxFinishTemp.Text + "\WindowsPatchLoader\drivers" + """" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "set updates=" + """" + tbxFinishTemp.Text + "\WindowsPatchLoader\updates" + """" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "set ie_main=" + """" + tbxFinishTemp.Text + "\WindowsPatchLoader\ie\main" + """" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "set ie_lp=" + """" + tbxFinishTemp.Text + "\WindowsPatchLoader\ie\lp" + """" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "set ie_patch=" + """" + tbxFinishTemp.Text + "\WindowsPatchLoader\ie\patch" + """" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, vbCrLf, True)
            ' Cleaning up stale mount records first lets the mount below succeed after an earlier
            ' aborted run.
            My.Computer.FileSystem.WriteAllText(prepareFile, """C:\Windows\System32\Dism.exe"" /Cleanup-Wim" + vbCrLf, True)
            ' The image index comes from cbxFinishWIM. With nothing selected,
            ' SelectedItem.ToString throws, the Catch reports it, and the thread is never started.
            My.Computer.FileSystem.WriteAllText(prepareFile, """C:\Windows\System32\Dism.exe"" /Mount-Wim /WimFile:%source% /index:" & cbxFinishWIM.SelectedItem.ToString & " /MountDir:%mount%" + vbCrLf, True)
            ' Every DISM step is followed by this check. A non-zero exit code jumps to :END, which
            ' discards the mounted image.
            My.Computer.FileSystem.WriteAllText(prepareFile, "IF %ERRORLEVEL% NEQ 0 GOTO END" + vbCrLf, True)

            ' Check if any drivers need to be added
            If DataGridViewDrivers.Rows.Count > 0 Then
                My.Computer.FileSystem.WriteAllText(prepareFile, """C:\Windows\System32\Dism.exe"" /Image:%mount% /Add-Driver /driver:%drivers% /recurse" + vbCrLf, True)
                My.Computer.FileSystem.WriteAllText(prepareFile, "IF %ERRORLEVEL% NEQ 0 GOTO END" + vbCrLf, True)
            End If

            ' Check if any updates need to be added
            If DataGridViewUpdates.Rows.Count > 0 Then
                My.Computer.FileSystem.WriteAllText(prepareFile, """C:\Windows\System32\Dism.exe"" /Image:%mount% /Add-Package /PackagePath:%updates%" + vbCrLf, True)
                My.Computer.FileSystem.WriteAllText(prepareFile, "IF %ERRORLEVEL% NEQ 0 GOTO END" + vbCrLf, True)
            End If

            ' Check if any IE are provided
            If DataGridViewIE.Rows.Count > 0 Then

                ' Check if IE is added
                For index As Integer = 0 To DataGridViewIE.Rows.Count - 1
                    ' Exit For writes the step at most once per tag, because one DISM call adds
                    ' every package in that folder.
                    If DataGridViewIE(2, index).Value.ToString = "IE" Then
                        My.Computer.FileSystem.WriteAllText(prepareFile, """C:\Windows\System32\Dism.exe"" /Image:%mount% /Add-Package /PackagePath:%ie_main%" + vbCrLf, True)
                        My.Computer.FileSystem.WriteAllText(prepareFile, "IF %ERRORLEVEL% NEQ 0 GOTO END" + vbCrLf, True)
                        Exit For
                    End If
                Next

                ' Check if LP is added
                For index As Integer = 0 To DataGridViewIE.Rows.Count - 1
                    If DataGridViewIE(2, index).Value.ToString = "LP" Then
                        My.Computer.FileSystem.WriteAllText(prepareFile, """C:\Windows\System32\Dism.exe"" /Image:%mount% /Add-Package /PackagePath:%ie_lp%" + vbCrLf, True)
                        My.Computer.FileSystem.WriteAllText(prepareFile, "IF %ERRORLEVEL% NEQ 0 GOTO END" + vbCrLf, True)
                        Exit For
                    End If
                Next

                ' Check if Patch is added
                For index As Integer = 0 To DataGridViewIE.Rows.Count - 1
                    If DataGridViewIE(2, index).Value.ToString = "Patch" Then
                        My.Computer.FileSystem.WriteAllText(prepareFile, """C:\Windows\System32\Dism.exe"" /Image:%mount% /Add-Package /PackagePath:%ie_patch%" + vbCrLf, True)
                        My.Computer.FileSystem.WriteAllText(prepareFile, "IF %ERRORLEVEL% NEQ 0 GOTO END" + vbCrLf, True)
                        Exit For
                    End If
                Next
            End If

            ' Unmount wim
            My.Computer.FileSystem.WriteAllText(prepareFile, """C:\Windows\System32\Dism.exe"" /Unmount-Wim /MountDir:%mount% /commit" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "IF %ERRORLEVEL% NEQ 0 GOTO END" + vbCrLf, True)

            ' Integrate ISO
            My.Computer.FileSystem.WriteAllText(prepareFile, """" + tbxFinishTemp.Text + "\WindowsPatchLoader\CDIMAGE.exe"" -u2 -udfver102 -bootdata:2#p0,b""" + tbxFinishTemp.Text + "\WindowsPatchLoader\winsetup\boot\etfsboot.com""#pEF,eb""" + tbxFinishTemp.Text + "\WindowsPatchLoader\winsetup\efi\microsoft\boot\efisys.bin"" -o -l""" + tbxFinishDVDLabel.Text.Replace("""", "").Replace("%", "") + """ """ + tbxFinishTemp.Text + "\WindowsPatchLoader\winsetup"" """ + tbxFinishTemp.Text + "\WindowsPatchLoader\win_dvd.iso""" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "IF %ERRORLEVEL% NEQ 0 GOTO END" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "PAUSE" + vbCrLf, True)

            ' GOTO :EOF ends the success path so the :END failure block below does not run after
            ' it.
            My.Computer.FileSystem.WriteAllText(prepareFile, "GOTO :EOF" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, vbCrLf, True)
            ' Failure path: the console turns red and the image is unmounted with /discard, so
            ' install.wim is left unchanged.
            My.Computer.FileSystem.WriteAllText(prepareFile, ":END" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "COLOR 0C" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, """C:\Windows\System32\Dism.exe"" /Unmount-Wim /MountDir:%mount% /discard" + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "ECHO." + vbCrLf, True)
            My.Computer.FileSystem.WriteAllText(prepareFile, "PAUSE" + vbCrLf, True)

            ' Run prepare.cmd
            _Thread = New Thread(New ThreadStart(AddressOf Integrate))
            _Thread.Start()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The "runas" verb asks for elevation, which DISM mounting needs. If the prompt is declined,
    ''' Start throws and the Catch shows the message. Explorer opens on the output folder whenever
    ''' the script exits, whatever its exit code.
    ''' </summary>
    Private Sub Integrate()
        Dim Process As New Process
        Try
            With Process.StartInfo
                .FileName = My.Computer.FileSystem.CombinePath(tbxFinishTemp.Text, "WindowsPatchLoader\prepare.cmd")
                .Verb = "runas"
            End With
            Process.Start()
            Process.WaitForExit()
            Process.Close()
            Process.Dispose()

            ' Open explorer
            System.Diagnostics.Process.Start("explorer.exe", My.Computer.FileSystem.CombinePath(tbxFinishTemp.Text, "WindowsPatchLoader"))

        Catch ex As Exception
            ' The message box appears from the worker thread. The process object is still closed
            ' and disposed on this path.
            MessageBox.Show(ex.Message)
            Process.Close()
            Process.Dispose()
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' The Integrate button is usable only while a temp path is entered, since every staging path
    ''' is built from it.
    ''' </summary>
    Private Sub tbxFinishTemp_TextChanged(sender As Object, e As EventArgs) Handles tbxFinishTemp.TextChanged
        If tbxFinishTemp.Text = "" Then
            btnFinishIntegrate.Enabled = False
        Else
            btnFinishIntegrate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves the current temp path unchanged.
    ''' </summary>
    Private Sub btnFinishTemp_Click(sender As Object, e As EventArgs) Handles btnFinishTemp.Click
        Dim FBD As New FolderBrowserDialog
        If FBD.ShowDialog = Windows.Forms.DialogResult.OK Then
            tbxFinishTemp.Text = FBD.SelectedPath
        End If
    End Sub
End Class

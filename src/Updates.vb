Imports System.Net
Imports System.IO
Imports System.Collections.ObjectModel

''' <summary>
''' Each instance describes one downloadable update file, and the shared members manage the whole
''' set. The loaders fill UpdatesList from a Windows Update Agent search or from a repository text
''' file. The display methods then turn that list into rows of the Main grid, category menus,
''' exported text and file moves inside the download folder.
''' </summary>
Public Class Updates

    ''' <summary>
    ''' Shared by all methods. WindowsUpdate and PatchList replace it with a new list, and so does
    ''' SupersededUpdates when it is not exporting. Every other method reads whatever the last of
    ''' these calls left here.
    ''' </summary>
    Public Shared UpdatesList As New List(Of Updates)
    ''' <summary>
    ''' A 1-based sequence number set while loading. ListUpdates numbers the grid rows with its own
    ''' counter instead of this value.
    ''' </summary>
    Private _counter As Integer
    Private _checked As Boolean
    ''' <summary>
    ''' Holds either the update's last deployment change time or the date parsed from a repository
    ''' line. It is displayed as yyyy/MM/dd.
    ''' </summary>
    Private _datum As Date
    Private _updatetype As String
    Private _kbarticle As String
    ''' <summary>
    ''' Holds the GetFileSize text for display. _sizelng keeps the raw byte count that size checks
    ''' against files on disk compare with.
    ''' </summary>
    Private _sizestr As String
    Private _sizelng As Long
    ''' <summary>
    ''' The file name expected in the download folder. ListUpdates, GetFileList, CleanupUpdates and
    ''' CategorizeUpdates match disk files against it by exact string equality.
    ''' </summary>
    Private _name As String
    Private _url As String
    Private _category As String
    ''' <summary>
    ''' For Windows Update rows this is "category | title". Repository rows pass an empty string.
    ''' </summary>
    Private _text As String
    ''' <summary>
    ''' Only bundled Windows Update rows get a real ID and a superseded list. Every other row gets
    ''' "" and Nothing, so readers check the list for Nothing before using it.
    ''' </summary>
    Private _updateid As String
    Private _supersededlist As List(Of String)

    ''' <summary>
    ''' Stores every argument as given. The superseded list is kept by reference, not duplicated.
    ''' </summary>
    Public Sub New(ByVal [checked] As Boolean, ByVal counter As Integer, ByVal datum As Date, ByVal updatetype As String, ByVal kbarticle As String, ByVal sizestr As String, ByVal sizelng As Long, ByVal name As String, ByVal url As String, ByVal category As String, ByVal text As String, ByVal updateid As String, ByVal supersededlist As List(Of String))
        Me._checked = [checked]
        Me._counter = counter
        Me._datum = datum
        Me._updatetype = updatetype
        Me._kbarticle = kbarticle
        Me._sizestr = sizestr
        Me._sizelng = sizelng
        Me._name = name
        Me._url = url
        Me._category = category
        Me._text = text
        Me._updateid = updateid
        Me._supersededlist = supersededlist
    End Sub

    Public Shared Sub WindowsUpdate(ByVal sCriteria As String, ByVal bSuperseded As Boolean)
        ' The list is reset before searching, so an exception thrown by the search leaves it empty
        ' rather than holding stale rows.
        UpdatesList = New List(Of Updates)
        Dim UpdateSession As New WUApiLib.UpdateSession
        Dim UpdateSearcher As WUApiLib.IUpdateSearcher
        UpdateSearcher = UpdateSession.CreateUpdateSearcher
        UpdateSearcher.ServerSelection = WUApiLib.ServerSelection.ssDefault
        ' Passes the caller's choice through. The search itself decides which updates it returns
        ' as a result.
        UpdateSearcher.IncludePotentiallySupersededUpdates = bSuperseded
        ' Online = True makes the agent query the update server instead of cached metadata.
        UpdateSearcher.Online = True

        Dim SearchResult As WUApiLib.ISearchResult = UpdateSearcher.Search(sCriteria)
        Dim Updates = SearchResult.Updates
        Dim Counter As Integer = 0

        For i As Integer = 0 To Updates.Count - 1

            Dim Update As WUApiLib.IUpdate = Updates.Item(i)

            For f As Integer = 0 To Update.BundledUpdates.Count - 1
                If (Update.BundledUpdates.Item(f).DownloadContents.Count > 0 _
                    AndAlso Update.BundledUpdates.Item(f).DownloadContents.Item(0).DownloadUrl.StartsWith("http://")) Then
                    Counter += 1

                    Dim tmpDatum As Date
                    Dim tmpSizeLng As Long
                    Dim tmpName As String
                    Dim tmpUrl As String
                    Dim tmpCategory As String
                    Dim tmpText As String
                    Dim tmpUpdatetype As String
                    Dim tmpKbArticle As String

                    ' By default the first category name becomes the update type and the second
                    ' becomes the category. When the first name contains either of the two product
                    ' words tested below, the two are swapped so that name becomes the Category
                    ' instead.
                    tmpUpdatetype = Update.Categories.Item(0).Name
                    tmpCategory = Update.Categories.Item(1).Name
                    If (Update.Categories.Item(0).Name.Contains("Office") _
                        Or (Update.Categories.Item(0).Name.Contains("Bing"))) Then
                        tmpUpdatetype = Update.Categories.Item(1).Name
                        tmpCategory = Update.Categories.Item(0).Name
                    End If

                    ' The date comes from the parent update, while the size and URL come from the
                    ' individual bundled update.
                    tmpDatum = Update.LastDeploymentChangeTime
                    tmpSizeLng = Update.BundledUpdates.Item(f).MaxDownloadSize
                    tmpUrl = Update.BundledUpdates.Item(f).DownloadContents.Item(0).DownloadUrl

                    tmpKbArticle = ""
                    If Update.KBArticleIDs.Count > 0 Then
                        ' Only the first KB article ID is used. Its lowercase form is fed to the
                        ' search box autocomplete, once per row produced.
                        tmpKbArticle = "KB" + Update.KBArticleIDs.Item(0).ToString
                        Main.SearchToolStripTextBox.AutoCompleteCustomSource.Add(tmpKbArticle.ToLower())
                    End If

                    ' Clean up tmpUrl
                    tmpName = Split(tmpUrl, "/")(UBound(Split(tmpUrl, "/"))).Substring(0, Split(tmpUrl, "/")(UBound(Split(tmpUrl, "/"))).Length - 45) + Split(tmpUrl, "/")(UBound(Split(tmpUrl, "/"))).Substring(Split(tmpUrl, "/")(UBound(Split(tmpUrl, "/"))).Length - 4)
                    tmpText = Update.Title
                    Dim UpdateID As String = Update.Identity.UpdateID

                    ' Rename FileName if tmpKbArticle not contains in tmpName
                    If (tmpKbArticle <> "") Then
                        If (tmpName.ToLower.Contains("kb")) Then
                            If (Not tmpName.ToLower.Contains(tmpKbArticle.ToLower)) Then
                                tmpName = "bundledupdate_" & tmpKbArticle.ToLower & "_" & tmpName
                            End If
                        Else
                            ' This cuts the last 4 characters and re-adds Path.GetExtension. The
                            ' result keeps its original length only when the extension is a dot
                            ' plus three letters.
                            tmpName = tmpName.Substring(0, tmpName.Length - 4) & "_" & tmpKbArticle.ToLower & Path.GetExtension(tmpName)
                        End If
                    End If

                    ' Rename FileName if tmpCategory not contains in tmpName
                    If (Not tmpCategory.ToLower.Contains("windows") And Not (tmpName.ToLower.Contains(Replace(tmpCategory, " ", "").ToLower))) Then
                        tmpName = Replace(tmpCategory, " ", "").ToLower & "_" & tmpName
                    End If

                    ' Supersededlist
                    Dim tmpSupersededList As New List(Of String)
                    ' Superseded update IDs are copied as strings. SupersededUpdates compares them
                    ' with the UpdateID of other rows.
                    If (Update.SupersededUpdateIDs.Count > 0) Then
                        For Each s In Update.SupersededUpdateIDs
                            tmpSupersededList.Add(s.ToString)
                        Next
                    End If

                    ' New rows start checked. Text combines category and title, which the
                    ' superseded reports print.
                    UpdatesList.Add(New Updates(True, Counter, tmpDatum, tmpUpdatetype, tmpKbArticle, GetFileSize(tmpSizeLng), tmpSizeLng, tmpName, tmpUrl, tmpCategory, tmpCategory + " | " + tmpText, UpdateID, tmpSupersededList))
                End If
            Next

            For up As Integer = 0 To Update.DownloadContents.Count - 1
                If (Update.DownloadContents(up).DownloadUrl.StartsWith("http://")) Then
                    Counter += 1
                    Dim tmpDatum As Date
                    Dim tmpSizeLng As Long
                    Dim tmpName As String
                    Dim tmpCategory As String
                    Dim tmpText As String
                    Dim tmpUpdatetype As String
                    Dim tmpKbArticle As String

                    tmpUpdatetype = Update.Categories.Item(0).Name

                    ' Any non-empty second category name is replaced by "Driver", and an empty one
                    ' stays empty. Rows from this loop therefore fall under either "Driver" or an
                    ' empty category.
                    tmpCategory = Update.Categories.Item(1).Name
                    If (tmpCategory <> "") Then
                        tmpCategory = "Driver"
                    End If

                    Dim tmpPath As String = Update.DownloadContents.Item(up).DownloadUrl

                    tmpKbArticle = ""
                    If Update.KBArticleIDs.Count > 0 Then
                        tmpKbArticle = "KB" + Update.KBArticleIDs.Item(0).ToString
                        Main.SearchToolStripTextBox.AutoCompleteCustomSource.Add(tmpKbArticle.ToLower())
                    End If

                    tmpDatum = Update.LastDeploymentChangeTime
                    ' The size is the whole update's MaxDownloadSize. Several contents of one
                    ' update all carry the same size value, so the size check in GetFileList
                    ' compares each file against it.
                    tmpSizeLng = Update.MaxDownloadSize
                    ' The name is the update title, an underscore, and the last URL segment.
                    ' Slashes are then replaced so a title containing "/" cannot add path levels
                    ' to the file name.
                    tmpName = Update.Title & "_" & Split(tmpPath, "/")(UBound(Split(tmpPath, "/")))
                    tmpName = tmpName.Replace("/", "_")
                    tmpText = Update.Title
                    Dim UpdateID As String = Update.Identity.UpdateID

                    ' These rows get no update ID and no superseded list, so they never take part
                    ' in the superseded reports.
                    UpdatesList.Add(New Updates(True, Counter, tmpDatum, tmpUpdatetype, tmpKbArticle, GetFileSize(tmpSizeLng), tmpSizeLng, tmpName, tmpPath, tmpCategory, tmpCategory + " | " + tmpText, "", Nothing))
                End If
            Next
        Next
    End Sub

    ' Param: export
    Public Shared Sub SupersededUpdates(Optional ByVal param As String = "")
        ' Builds two text reports from supersedence links between loaded rows. With "export", both
        ' reports are written to files. Otherwise UpdatesList is replaced by the rows that some
        ' other loaded row supersedes, and the reports are discarded.
        Dim SupersedesList As New List(Of Updates)
        Dim SortSupersedesList As New List(Of String)
        Dim tmpSupersedesList2 As New List(Of String)

        ' List für Superseded Updates
        For Each tmpLine As Updates In UpdatesList
            ' Each superseded ID is recorded once, paired with the KB of the first row found
            ' listing it. The "KB;ID" keys are sorted, so report sections follow the string order
            ' of the superseding KB. For example, "KB200;x" comes before "KB300;a".
            If Not tmpLine.SupersededList Is Nothing AndAlso tmpLine.SupersededList.Count > 0 Then
                For Each tmp In tmpLine.SupersededList
                    Dim tmpValue As String = tmpLine.KBArticle + ";" + tmp
                    If Not tmpSupersedesList2.Contains(tmp) Then
                        tmpSupersedesList2.Add(tmp)
                        SortSupersedesList.Add(tmpValue)
                    End If
                Next
            End If
        Next
        SortSupersedesList.Sort()

        Dim str1 As String = "Superseded Updates"
        For Each tmpSortSupersedesList In SortSupersedesList
            Dim str2 As String = ""
            Dim tmpKBSupersedes As String = ""
            For Each tmpUpdatesList In UpdatesList
                ' UpdateID + Datum

                If tmpUpdatesList.UpdateID = Split(tmpSortSupersedesList, ";")(1) Then
                    If Not SupersedesList.Contains(tmpUpdatesList) Then
                        SupersedesList.Add(tmpUpdatesList)
                    End If

                    ' The section header names the superseded row's KB and date. If several rows
                    ' share this ID, the last one matched sets the header.
                    tmpKBSupersedes = tmpUpdatesList.KBArticle.ToString + " (" + tmpUpdatesList.Datum.ToString("yyyy/MM/dd") + ")"
                    ' Collects every row whose superseded list contains this ID. The Contains
                    ' check on str2 keeps each "text (date)" line from appearing twice.
                    For Each tmpline As Updates In UpdatesList
                        If Not tmpline.SupersededList Is Nothing AndAlso tmpline.SupersededList.Count > 0 Then
                            For Each tmp In tmpline.SupersededList
                                If (tmp = Split(tmpSortSupersedesList, ";")(1)) Then
                                    If (Not str2.Contains(vbTab & tmpline.Text & " (" & tmpline.Datum.ToString("yyyy/MM/dd") & ")")) Then
                                        str2 = str2 & vbCrLf & vbTab & tmpline.Text & " (" & tmpline.Datum.ToString("yyyy/MM/dd") & ")"
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            ' A section is added only when superseding rows exist. The header check prevents two
            ' sections for the same KB label when different IDs resolve to the same KB and date.
            If (str2 <> "" AndAlso Not str1.Contains(tmpKBSupersedes & " superseded by following Updates:")) Then
                str1 = str1 & vbCrLf & vbCrLf & tmpKBSupersedes & " superseded by following Updates:" & str2
            End If
        Next

        ' The second report is the inverse view: for each row, it lists the loaded rows whose
        ' UpdateID appears in that row's superseded list.
        Dim str3 As String = "Superseded Updates"
        For Each tmpSupersedesList In UpdatesList
            Dim str4 As String = ""
            If Not tmpSupersedesList.SupersededList Is Nothing AndAlso tmpSupersedesList.SupersededList.Count > 0 Then
                For Each tmp In tmpSupersedesList.SupersededList
                    For Each tmpline As Updates In UpdatesList
                        If tmpline.UpdateID = tmp Then
                            If (Not str4.Contains(vbTab & tmpline.Text & " (" & tmpline.Datum.ToString("yyyy/MM/dd") & ")")) Then
                                str4 = str4 & vbCrLf & vbTab & tmpline.Text & " (" & tmpline.Datum.ToString("yyyy/MM/dd") & ")"
                            End If
                        End If
                    Next
                Next
            End If
            If (str4 <> "") Then
                ' Deduplicated by header text, so only the first row with a given KB and date
                ' contributes a section.
                If (Not str3.Contains(tmpSupersedesList.KBArticle & " (" & tmpSupersedesList.Datum.ToString("yyyy/MM/dd") & ") supersede following Updates:")) Then
                    str3 = str3 & vbCrLf & vbCrLf & tmpSupersedesList.KBArticle & " (" & tmpSupersedesList.Datum.ToString("yyyy/MM/dd") & ") supersede following Updates:" & str4
                End If
            End If
        Next

        ' The first report goes to the chosen file and the second to a sibling with "_2" before
        ' the extension. For example, C:\r\list.txt and C:\r\list_2.txt. Any write error is shown
        ' in a message box instead of propagating.
        If (param = "export") Then
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.Filter = "Text Documents (*.txt)|*.txt|All files|*.*"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Try
                    My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, str1, False)
                    My.Computer.FileSystem.WriteAllText(Path.GetDirectoryName(SaveFileDialog1.FileName) + "\" + Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) + "_2" + Path.GetExtension(SaveFileDialog1.FileName), str3, False)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Else
            ' Only rows matched as superseded remain. Menus and grid must be rebuilt by the caller
            ' to reflect the change.
            UpdatesList = SupersedesList
        End If
    End Sub

    ' Param: superseded
    Public Shared Sub PatchList(ByVal sys As String, ByVal arch As String, Optional ByVal param As String = "")
        UpdatesList = New List(Of Updates)
        Dim Counter As Integer
        Dim patches As String()
        Dim WebTool As New WebClient
        Dim domainfile As String = ""
        Dim domain = ""

        Try
            ' The "Superseded" parameter picks an alternate file only for the four systems that
            ' test it. XP and IE ignore it.
            Select Case sys
                Case "Windows 8.1"
                    domain = "http://downloads.patchrepo.example/windows8.1.dat"
                    If (param = "Superseded") Then
                        domain = "http://downloads.patchrepo.example/windows81s.dat"
                    End If
                Case "Windows 8"
                    domain = "http://downloads.patchrepo.example/windows8.dat"
                    If (param = "Superseded") Then
                        domain = "http://downloads.patchrepo.example/windows8s.dat"
                    End If
                Case "Windows 7"
                    domain = "http://downloads.patchrepo.example/windows7.dat"
                    If (param = "Superseded") Then
                        domain = "http://downloads.patchrepo.example/windows7s.dat"
                    End If
                Case "Windows Vista"
                    domain = "http://downloads.patchrepo.example/winvista.dat"
                    If (param = "Superseded") Then
                        domain = "http://downloads.patchrepo.example/windows6s.dat"
                    End If
                Case "Windows XP"
                    domain = "http://downloads.patchrepo.example/winxp.dat"
                Case "IE"
                    domain = "http://downloads.patchrepo.example/ie.dat"
            End Select
            ' The repository timestamp is fetched first. CDate on it must succeed; any download or
            ' parse failure shows the message, sets the status to "Ready" and exits with
            ' UpdatesList left empty.
            Dim lastupdate As String = WebTool.DownloadString("http://downloads.patchrepo.example/wsusupdates")
            domainfile = WebTool.DownloadString(domain)

            Main.ToolStripLabel2.Text = "Repository updated: " & CDate(lastupdate)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Main.ToolStripLabel2.Text = "Ready"
            Exit Sub
        Finally
            ' Runs on both paths, including the Exit Sub in the Catch, so the client is always
            ' disposed.
            WebTool.Dispose()
        End Try

        ' Lines are split on LF and sorted as strings, so rows come ordered by the text of their
        ' leading fields.
        patches = Split(domainfile, vbLf)
        Counter = 0
        Array.Sort(patches)
        For i As Integer = 0 To patches.Length - 1
            ' Empty lines, such as one produced by a trailing LF, are skipped.
            If patches(i) <> "" Then
                ' intid & ";" & datum & ";" & processor & ";" & typ & ";" & name & ";" & url & ";" & size
                Dim intid As Integer = Split(patches(i), ";")(0)
                ' Fields 0 and 1 must be numeric, or the Integer conversions throw. The date
                ' string is those two fields joined by "/" and later parsed by CDate under the
                ' current culture.
                Dim intupdate As Integer = Split(patches(i), ";")(1)
                Dim datum As String = Split(patches(i), ";")(0) & "/" & Split(patches(i), ";")(1)
                Dim processor As String = Split(patches(i), ";")(2)
                Dim typ As String = Split(patches(i), ";")(3)
                Dim name As String = Split(patches(i), ";")(4)
                Dim url As String = Split(patches(i), ";")(5)
                Dim size As Long = CLng(Split(patches(i), ";")(6))

                ' Each known four-letter code becomes a display type, and two different codes both
                ' map to "Update Rollups". Unknown codes pass through unchanged.
                Select Case typ
                    Case "svpk"
                        typ = "Service Packs"
                    Case "secu"
                        typ = "Security Updates"
                    Case "crup"
                        typ = "Critical Updates"
                    Case "rlup"
                        typ = "Update Rollups"
                    Case "uprl"
                        typ = "Update Rollups"
                    Case "ftpk"
                        typ = "Feature Packs"
                    Case "dflt"
                        typ = "Definition Updates"
                    Case "updt"
                        typ = "Updates"
                End Select

                ' Suche kb
                Dim tmpKbArticle As String = ""
                ' The KB is the hyphen-separated part starting with lowercase "kb", uppercased,
                ' and the last such part wins. For example, "windows6.1-kb123-x86.msu" gives
                ' "KB123".
                For Each tmp In Split(name, "-")
                    If (tmp.StartsWith("kb")) Then
                        tmpKbArticle = tmp.ToUpper
                        Main.SearchToolStripTextBox.AutoCompleteCustomSource.Add(tmpKbArticle.ToLower())
                    End If
                Next

                ' Suche os
                If sys = "Windows XP" Then
                    ' For XP the category is the first three characters of the last hyphen part,
                    ' uppercased, and no architecture filter applies. For example, "...-enu.exe"
                    ' gives "ENU". That part must have at least three characters.
                    Dim tmp2 As String = Split(name, "-")(UBound(Split(name, "-"))).Substring(0, 3).ToUpper

                    Counter += 1
                    UpdatesList.Add(New Updates(True, Counter, CDate(datum), typ, tmpKbArticle, GetFileSize(size), size, name, url, tmp2, "", "", Nothing))
                ElseIf sys = "IE" Then
                    ' IE rows are kept only for the requested architecture. Their category is the
                    ' last hyphen part starting with "ie", uppercased, for example "ie11" gives
                    ' "IE11".
                    If Not processor = arch Then
                        Continue For
                    End If

                    Dim tmp2 As String = ""
                    For f As Integer = 0 To UBound(Split(name, "-"))
                        If Split(name, "-")(f).StartsWith("ie") Then
                            tmp2 = Split(name, "-")(f).ToUpper
                        End If
                    Next

                    Counter += 1
                    UpdatesList.Add(New Updates(True, Counter, CDate(datum), typ, tmpKbArticle, GetFileSize(size), size, name, url, tmp2, "", "", Nothing))
                Else
                    ' Superseded mode keeps every architecture and appends the processor to the
                    ' category, for example "Windows 7 x64". Otherwise only rows matching arch are
                    ' kept.
                    If param = "Superseded" Then
                        Counter += 1
                        UpdatesList.Add(New Updates(True, Counter, CDate(datum), typ, tmpKbArticle, GetFileSize(size), size, name, url, GetOSVersion(name) + " " + processor, "", "", Nothing))
                    ElseIf processor = arch Then
                        Counter += 1
                        UpdatesList.Add(New Updates(True, Counter, CDate(datum), typ, tmpKbArticle, GetFileSize(size), size, name, url, GetOSVersion(name), "", "", Nothing))
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Maps the first hyphen part starting with "windows" to a display name; each case ends the
    ''' loop. An unknown part such as "windowsfoo" is returned as is, and a name with no such part
    ''' yields "". For example, "windows6.1-kb123-x64.msu" gives "Windows 7".
    ''' </summary>
    Private Shared Function GetOSVersion(ByVal os As String) As String
        Dim tmp = ""
        For i As Integer = 0 To UBound(Split(os, "-"))
            If Split(os, "-")(i).StartsWith("windows") Then
                Select Case Split(os, "-")(i)
                    Case ("windows8.1")
                        tmp = "Windows 8.1"
                        Exit For
                    Case ("windows6.3")
                        tmp = "Windows 8.1"
                        Exit For
                    Case ("windows8")
                        tmp = "Windows 8"
                        Exit For
                    Case ("windows6.2")
                        tmp = "Windows 8"
                        Exit For
                    Case ("windows6.1")
                        tmp = "Windows 7"
                        Exit For
                    Case "windows7"
                        tmp = "Windows 7"
                        Exit For
                    Case "windows6.0"
                        tmp = "Windows Vista"
                        Exit For
                    Case "windowsvista"
                        tmp = "Windows Vista"
                        Exit For
                    Case "windowsxp"
                        tmp = "Windows XP"
                        Exit For
                    Case "windowsserver2003"
                        tmp = "Windows Server 2003"
                        Exit For
                    Case "windowsserver2003.windowsxp"
                        tmp = "Windows Server 2003 / Windows XP"
                        Exit For
                    Case Else
                        tmp = Split(os, "-")(i)
                        Exit For
                End Select
            End If
        Next

        Return tmp
    End Function

    ''' <summary>
    ''' Uses binary thresholds: 500 gives "500 Bytes", 1536 gives "1.50 KB" and 1048576 gives "1.00
    ''' MB". The decimal separator follows the current culture. Negative sizes fall through to "0
    ''' bytes".
    ''' </summary>
    Public Shared Function GetFileSize(ByVal mysize As Long) As String
        Select Case mysize
            Case 0 To 1023
                Return mysize & " Bytes"
            Case 1024 To 1048575 ' 1048575
                Return Format(mysize / 1024, "###0.00") & " KB"
            Case 1048576 To 1073741823 ' 1073741823
                Return Format(mysize / 1048576, "###0.00") & " MB"
            Case Is > 1073741823
                Return Format(mysize / 1073741824, "###0.00") & " GB"
            Case Else
                Return "0 bytes"
        End Select
    End Function

    ''' <summary>
    ''' Handles clicks on the menu items CategoryMenu builds. Text up to "(" is trimmed, so
    ''' "Security Updates (12)" becomes "Security Updates". A top-level item passes its category
    ''' with no type. A sub-item passes its own update type as the first argument and its parent's
    ''' category as the second, which ListUpdates matches in its UpdateType branch.
    ''' </summary>
    Private Shared Sub ToolStripClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.GetType() Is GetType(ToolStripMenuItem) Then
            Dim tmps As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
            If tmps.OwnerItem.Name = "CategoryToolStripMenuItem" Then
                ListUpdates(Split(tmps.Text, "(")(0).Trim, "")
            Else
                ListUpdates(Split(tmps.Text, "(")(0).Trim, Split(tmps.OwnerItem.Text, "(")(0).Trim)
            End If
        End If
    End Sub

    Public Shared Sub CategoryMenu()
        ' Count is evaluated once and index 0 is removed each time. This works because every
        ' removal shifts the remaining items down, emptying the menu.
        For i As Integer = 0 To Main.CategoryToolStripMenuItem.DropDownItems.Count - 1
            Main.CategoryToolStripMenuItem.DropDownItems.RemoveAt(0)
        Next

        Dim tmpAl As New ArrayList
        ' Distinct categories, sorted, become the top-level items. The count of categories also
        ' feeds the menu caption below.
        For Each tmpline In UpdatesList
            If Not tmpAl.Contains(tmpline.Category) Then
                tmpAl.Add(tmpline.Category)
            End If
        Next
        tmpAl.Sort()

        For Each tmp In tmpAl
            Dim tmpAl2 As New ArrayList
            Dim tmpCount As Integer = 0
            ' Counts this category's rows and gathers its distinct update types in first-seen
            ' order.
            For i As Integer = 0 To UpdatesList.Count - 1
                If (UpdatesList.Item(i).Category = tmp.ToString) Then
                    tmpCount += 1
                    If Not tmpAl2.Contains(UpdatesList.Item(i).UpdateType) Then
                        tmpAl2.Add(UpdatesList.Item(i).UpdateType)
                    End If
                End If
            Next
            Dim ddi As New ToolStripMenuItem
            ddi.Text = tmp.ToString + " (" + tmpCount.ToString + ")"
            AddHandler ddi.Click, AddressOf ToolStripClick

            For Each tmpAlUpdateType In tmpAl2
                Dim ddsi As New ToolStripMenuItem
                Dim tmpCount2 As Integer = 0
                For Each tmpus In UpdatesList
                    ' Counts rows having both this type and this category. And evaluates both
                    ' comparisons.
                    If (tmpAlUpdateType.ToString = tmpus.UpdateType And tmp.ToString = tmpus.Category) Then
                        tmpCount2 += 1
                    End If
                Next
                ddsi.Text = tmpAlUpdateType.ToString + " (" + tmpCount2.ToString + ")"
                ' The sub-item's Name is the type without spaces. Its text keeps the count suffix
                ' that ToolStripClick strips.
                ddsi.Name = Replace(tmpAlUpdateType.ToString, " ", "")
                AddHandler ddsi.Click, AddressOf ToolStripClick

                ddi.DropDownItems.Add(ddsi)
            Next

            Main.CategoryToolStripMenuItem.DropDownItems.Add(ddi)
        Next

        ' Count suffixes appear only when something is loaded. An empty list restores the plain
        ' captions.
        If (UpdatesList.Count > 0) Then
            Main.AllUpdatesToolStripMenuItem.Text = "All Updates (" + CStr(UpdatesList.Count) + ")"
            Main.CategoryToolStripMenuItem.Text = "Category (" + CStr(tmpAl.Count) + ")"
        Else
            Main.AllUpdatesToolStripMenuItem.Text = "All Updates"
            Main.CategoryToolStripMenuItem.Text = "Category"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from UpdatesList according to the selector in category. Column order is
    ''' checked, number, date, type, KB, size text, byte size, name, URL, category, text, ID,
    ''' superseded list. Other methods read columns 0, 3, 6, 7 and 9 by index. Afterwards
    ''' GetFileList colours rows against the download folder and CountUpdates refreshes the totals.
    ''' </summary>
    Public Shared Sub ListUpdates(ByVal category As String, Optional ByVal type As String = "")
        Dim counter As Integer
        counter = 0
        Main.MainDataGridView.Rows.Clear()
        For Each tmpline In UpdatesList
            ' Branches are tested in order for each row. A row whose category equals the selector
            ' always lands in the first branch, and the special selector names match only rows
            ' that do not carry them as a category or type.
            If (category = tmpline.Category) Then
                counter += 1
                Main.MainDataGridView.Rows.Add(tmpline.Checked, counter, tmpline.Datum.ToString("yyyy/MM/dd"), tmpline.UpdateType, tmpline.KBArticle, tmpline.SizeStr, tmpline.SizeLng, tmpline.Name, tmpline.Url, tmpline.Category, tmpline.Text, tmpline.UpdateID, tmpline.SupersededList)
            ElseIf (category = tmpline.UpdateType) Then
                If (type = tmpline.Category) Then
                    counter += 1
                    Main.MainDataGridView.Rows.Add(tmpline.Checked, counter, tmpline.Datum.ToString("yyyy/MM/dd"), tmpline.UpdateType, tmpline.KBArticle, tmpline.SizeStr, tmpline.SizeLng, tmpline.Name, tmpline.Url, tmpline.Category, tmpline.Text, tmpline.UpdateID, tmpline.SupersededList)
                End If
            ElseIf (category = "All Updates") Then
                counter += 1
                Main.MainDataGridView.Rows.Add(tmpline.Checked, counter, tmpline.Datum.ToString("yyyy/MM/dd"), tmpline.UpdateType, tmpline.KBArticle, tmpline.SizeStr, tmpline.SizeLng, tmpline.Name, tmpline.Url, tmpline.Category, tmpline.Text, tmpline.UpdateID, tmpline.SupersededList)
            ElseIf (category = "SearchTool") Then
                ' Search is a case-insensitive substring match on the file name. Matching rows are
                ' shown checked regardless of the stored flag.
                If (tmpline.Name.ToLower.Contains(Main.SearchToolStripTextBox.Text.ToLower)) Then
                    counter += 1
                    Main.MainDataGridView.Rows.Add(True, counter, tmpline.Datum.ToString("yyyy/MM/dd"), tmpline.UpdateType, tmpline.KBArticle, tmpline.SizeStr, tmpline.SizeLng, tmpline.Name, tmpline.Url, tmpline.Category, tmpline.Text, tmpline.UpdateID, tmpline.SupersededList)
                End If
            ElseIf (category = "Cabinet Files") Then
                ' EndsWith here is case-sensitive, so a name ending in ".CAB" is not listed. The
                ' same holds for ".exe" below.
                If (tmpline.Name.EndsWith(".cab")) Then
                    counter += 1
                    Main.MainDataGridView.Rows.Add(True, counter, tmpline.Datum.ToString("yyyy/MM/dd"), tmpline.UpdateType, tmpline.KBArticle, tmpline.SizeStr, tmpline.SizeLng, tmpline.Name, tmpline.Url, tmpline.Category, tmpline.Text, tmpline.UpdateID, tmpline.SupersededList)
                End If
            ElseIf (category = "Executable Files") Then
                If (tmpline.Name.EndsWith(".exe")) Then
                    counter += 1
                    Main.MainDataGridView.Rows.Add(True, counter, tmpline.Datum.ToString("yyyy/MM/dd"), tmpline.UpdateType, tmpline.KBArticle, tmpline.SizeStr, tmpline.SizeLng, tmpline.Name, tmpline.Url, tmpline.Category, tmpline.Text, tmpline.UpdateID, tmpline.SupersededList)
                End If
            End If
        Next

        ' These two modes list top-level files of the download folder. Each file is matched to the
        ' first row with the same name, and Exit For stops there even when the sizes differ. Equal
        ' size means downloaded, a different size means broken. Rows from these modes start
        ' unchecked.
        If (category = "Downloaded Updates") Then
            If (My.Computer.FileSystem.DirectoryExists(Main.ToolStripLocation.Text)) Then
                Dim MyDirectoryContent As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(Main.ToolStripLocation.Text, FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.*"})
                For a As Integer = 0 To MyDirectoryContent.Count - 1
                    Dim CurrentFile As FileInfo = My.Computer.FileSystem.GetFileInfo(MyDirectoryContent.Item(a))
                    For Each tmpline In UpdatesList
                        If (CurrentFile.Name = tmpline.Name) Then
                            If (CurrentFile.Length = tmpline.SizeLng()) Then
                                counter += 1
                                Main.MainDataGridView.Rows.Add(False, counter, tmpline.Datum.ToString("yyyy/MM/dd"), tmpline.UpdateType, tmpline.KBArticle, tmpline.SizeStr, tmpline.SizeLng, tmpline.Name, tmpline.Url, tmpline.Category, tmpline.Text, tmpline.UpdateID, tmpline.SupersededList)
                            End If
                            Exit For
                        End If
                    Next
                Next
            End If
        ElseIf (category = "Broken Updates") Then
            If (My.Computer.FileSystem.DirectoryExists(Main.ToolStripLocation.Text)) Then
                Dim MyDirectoryContent As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(Main.ToolStripLocation.Text, FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.*"})
                For a As Integer = 0 To MyDirectoryContent.Count - 1
                    Dim CurrentFile As FileInfo = My.Computer.FileSystem.GetFileInfo(MyDirectoryContent.Item(a))
                    For Each tmpline In UpdatesList
                        If (CurrentFile.Name = tmpline.Name) Then
                            If (CurrentFile.Length <> tmpline.SizeLng()) Then
                                counter += 1
                                Main.MainDataGridView.Rows.Add(False, counter, tmpline.Datum.ToString("yyyy/MM/dd"), tmpline.UpdateType, tmpline.KBArticle, tmpline.SizeStr, tmpline.SizeLng, tmpline.Name, tmpline.Url, tmpline.Category, tmpline.Text, tmpline.UpdateID, tmpline.SupersededList)
                            End If
                            Exit For
                        End If
                    Next
                Next
            End If
        End If

        ' The filter menu's Tag supplies the GetFileList mode. Nothing is replaced with "" so
        ' ToString cannot fail.
        If (Main.FilterToolStripMenuItem.Tag Is Nothing) Then
            Main.FilterToolStripMenuItem.Tag = ""
        End If
        GetFileList(Main.FilterToolStripMenuItem.Tag.ToString)

        CountUpdates()
    End Sub

    ''' <summary>
    ''' Marks grid rows whose file already exists in the download folder, using the first row whose
    ''' name column equals the file name. In "Superseded" mode such rows are unchecked and orange.
    ''' Otherwise a size mismatch leaves the row checked and red, and a matching size unchecks it
    ''' and colours it light green. CleanupUpdates and CategorizeUpdates act only on the light green
    ''' rows.
    ''' </summary>
    Private Shared Sub GetFileList(Optional ByVal param As String = "")
        If My.Computer.FileSystem.DirectoryExists(Main.ToolStripLocation.Text) Then
            Dim MyDirectoryContent As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(Main.ToolStripLocation.Text, FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.*"})
            For a As Integer = 0 To MyDirectoryContent.Count - 1
                Dim CurrentFile As FileInfo = My.Computer.FileSystem.GetFileInfo(MyDirectoryContent.Item(a))
                For b As Integer = 0 To Main.MainDataGridView.Rows.Count - 1
                    If (CurrentFile.Name = Main.MainDataGridView.Item(7, b).Value.ToString) Then
                        If (param = "Superseded") Then
                            Main.MainDataGridView.Item(0, b).Value = False
                            Main.MainDataGridView.Rows(b).DefaultCellStyle.BackColor = Color.Orange
                        Else
                            If (CurrentFile.Length <> CLng(Main.MainDataGridView.Item(6, b).Value)) Then ' Prüfung ob größe stimmt
                                Main.MainDataGridView.Item(0, b).Value = True
                                Main.MainDataGridView.Rows(b).DefaultCellStyle.BackColor = Color.Red
                            Else
                                Main.MainDataGridView.Item(0, b).Value = False
                                Main.MainDataGridView.Rows(b).DefaultCellStyle.BackColor = Color.LightGreen
                            End If
                        End If
                        Exit For
                    End If
                Next
            Next
        End If

        ' exclude.txt is resolved against the process working directory. Its rules run after the
        ' folder pass, so an exclusion overrides any colour set above.
        If (My.Computer.FileSystem.FileExists("exclude.txt")) Then
            Dim tmpTextBox As String = My.Computer.FileSystem.ReadAllText("exclude.txt")
            ' Only CRLF separates entries, so a file using bare LF is read as one long entry.
            ' Empty entries are skipped.
            Dim tmpTextBoxLines As String() = Split(tmpTextBox, vbCrLf)
            For i As Integer = 0 To Main.MainDataGridView.Rows.Count - 1
                For Each tmp In tmpTextBoxLines
                    If tmp = "" Then
                        Continue For
                    End If
                    ' Any row whose name contains an entry, ignoring case, is unchecked and turned
                    ' light gray.
                    If Main.MainDataGridView.Item(7, i).Value.ToString.ToUpper.Contains(tmp.ToUpper) Then
                        Main.MainDataGridView.Item(0, i).Value = False
                        Main.MainDataGridView.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes every URL grouped under its category heading, with categories sorted. The heading
    ''' date comes from CStr(Now.Date) and follows the current culture. An empty list only shows a
    ''' message.
    ''' </summary>
    Public Shared Sub ExportDownloadLinks()
        If (UpdatesList.Count > 0) Then
            Dim SaveFileDialog1 As New SaveFileDialog
            SaveFileDialog1.Filter = "Text Documents (*.txt)|*.txt|All files|*.*"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim tmpAl As New ArrayList
                For Each tmpline In UpdatesList
                    If (Not tmpAl.Contains(tmpline.Category)) Then
                        tmpAl.Add(tmpline.Category)
                    End If
                Next

                Dim str As String = "Available Download Links (" + CStr(Now.Date) + ")"
                tmpAl.Sort()
                For Each tmp In tmpAl
                    str = str + vbCrLf + vbCrLf + tmp.ToString
                    Dim underline As String = "="
                    ' The underline starts with one "=" and gains one per character, so it is one
                    ' longer than the heading. For example, "Driver" gets 7 "=".
                    For i As Integer = 0 To tmp.ToString.Length - 1
                        underline = underline + "="
                    Next
                    str = str + vbCrLf + underline

                    For i As Integer = 0 To UpdatesList.Count - 1
                        If (UpdatesList.Item(i).Category = tmp.ToString) Then
                            str = str + vbCrLf + UpdatesList.Item(i).Url
                        End If
                    Next
                Next

                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, str, False)
            End If
        Else
            MessageBox.Show("No Updates were found.")
        End If
    End Sub

    ''' <summary>
    ''' Lists all updates first, because the move step relies on the light green colour GetFileList
    ''' gives to size-matched files. Those files are moved into a cleanup_updates subfolder, and
    ''' existing targets are skipped. The location then switches to that folder and is listed again.
    ''' If the folder has no files, nothing moves and the location stays the same.
    ''' </summary>
    Public Shared Sub CleanupUpdates()
        Try
            If My.Computer.FileSystem.DirectoryExists(Main.ToolStripLocation.Text) Then
                ListUpdates("All Updates")

                Dim files() As String = Directory.GetFiles(Main.ToolStripLocation.Text, "*.*", SearchOption.TopDirectoryOnly)
                If files.Length > 0 Then
                    Dim DefaultPath As String = Main.ToolStripLocation.Text + "\cleanup_updates"
                    If Not Directory.Exists(DefaultPath) Then
                        My.Computer.FileSystem.CreateDirectory(DefaultPath)
                    End If
                    For b As Integer = 0 To Main.MainDataGridView.Rows.Count - 1
                        If (Main.MainDataGridView.Rows(b).DefaultCellStyle.BackColor = Color.LightGreen) Then
                            For a As Integer = 0 To files.Length - 1
                                If (Path.GetFileName(files(a)) = Main.MainDataGridView.Item(7, b).Value.ToString) Then
                                    If Not My.Computer.FileSystem.FileExists(DefaultPath + "\" + Path.GetFileName(files(a))) Then
                                        My.Computer.FileSystem.MoveFile(files(a), DefaultPath + "\" + Path.GetFileName(files(a)))
                                        ' Names over 45 characters are shortened in the status
                                        ' text only. DoEvents lets the label repaint between
                                        ' moves.
                                        If (Path.GetFileName(files(a)).Length > 45) Then
                                            Main.ToolStripLabel2.Text = "Moving " + Path.GetFileName(files(a)).Substring(0, 45) + "... to .\cleanup_updates"
                                        Else
                                            Main.ToolStripLabel2.Text = "Moving " + Path.GetFileName(files(a)) + " to .\cleanup_updates"
                                        End If
                                        Application.DoEvents()
                                    End If
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    Main.ToolStripLocation.Text = DefaultPath
                    ListUpdates("All Updates")
                End If
            Else
                MessageBox.Show("Directory not found: " + vbLf + Main.ToolStripLocation.Text)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Runs after both success and a caught error, so the status always returns to "Ready".
        Main.ToolStripLabel2.Text = "Ready"
    End Sub

    ''' <summary>
    ''' Lists all updates so GetFileList colours the rows, then copies each light green file into
    ''' Location\Category\UpdateType\Name. Each copied row is unchecked. Errors are shown in a
    ''' message box, and the status is reset to "Ready" afterwards.
    ''' </summary>
    Public Shared Sub CategorizeUpdates()
        Dim NewDirectory As String
        Try
            If My.Computer.FileSystem.DirectoryExists(Main.ToolStripLocation.Text) Then
                ListUpdates("All Updates")

                Dim files() As String = Directory.GetFiles(Main.ToolStripLocation.Text, "*.*", SearchOption.TopDirectoryOnly)
                For b As Integer = 0 To Main.MainDataGridView.Rows.Count - 1
                    If (Main.MainDataGridView.Rows(b).DefaultCellStyle.BackColor = Color.LightGreen) Then
                        For a As Integer = 0 To files.Length - 1
                            With Main.MainDataGridView
                                If (Path.GetFileName(files(a)) = .Item(7, b).Value.ToString) Then
                                    Main.MainDataGridView.Item(0, b).Value = False
                                    ' Columns 9, 3 and 7 hold category, update type and file name,
                                    ' so the copy target is built from row values.
                                    NewDirectory = Main.ToolStripLocation.Text + "\" + .Item(9, b).Value.ToString + "\" + .Item(3, b).Value.ToString + "\" + .Item(7, b).Value.ToString
                                    ' The target must resolve inside the download folder, which
                                    ' rejects values such as a category containing "..\". An
                                    ' existing target is left untouched rather than overwritten.
                                    If IsInsideFolder(Main.ToolStripLocation.Text, NewDirectory) AndAlso File.Exists(NewDirectory) = False Then
                                        My.Computer.FileSystem.CopyFile(files(a), NewDirectory)
                                        Main.ToolStripLabel2.Text = "copying " & .Item(7, b).Value.ToString & " to .\" & .Item(9, b).Value.ToString & "\" & .Item(3, b).Value.ToString & "\" & .Item(7, b).Value.ToString
                                        Application.DoEvents()
                                    End If
                                    Exit For
                                End If
                            End With
                        Next
                    End If
                Next
            Else
                MessageBox.Show("Directory not found: " + vbLf + Main.ToolStripLocation.Text)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Main.ToolStripLabel2.Text = "Ready"
    End Sub

    ''' <summary>
    ''' Both paths are made absolute, and the base gets exactly one trailing separator. This way
    ''' "C:\dl" does not accept "C:\dl2\x" but does accept "C:\dl\x". The comparison ignores case.
    ''' </summary>
    Private Shared Function IsInsideFolder(ByVal baseFolder As String, ByVal target As String) As Boolean
        Dim fullBase As String = Path.GetFullPath(baseFolder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim fullTarget As String = Path.GetFullPath(target)
        Return fullTarget.StartsWith(fullBase, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Counts checked rows and sums their byte sizes from column 6. The header becomes something
    ''' like "Updates: 3/10   (1.50 MB)". The download button is enabled only when at least one row
    ''' is checked.
    ''' </summary>
    Public Shared Sub CountUpdates()
        Dim tmpCounter As Integer = 0
        Dim tmpVolume As Long = 0
        For i As Integer = 0 To Main.MainDataGridView.Rows.Count - 1
            If (CBool(Main.MainDataGridView.Item(0, i).Value) = True) Then
                tmpCounter += 1
                tmpVolume += CLng(Main.MainDataGridView.Item(6, i).Value)
            End If
        Next

        ' Only the all-checked and none-checked cases change the check-all item, and a mixed
        ' selection leaves it as it was. With zero rows, 0 equals Rows.Count, so the first branch
        ' runs and shows "Uncheck all".
        If tmpCounter = Main.MainDataGridView.Rows.Count Then
            Main.CheckAllToolStripMenuItem.Checked = True
            Main.CheckAllToolStripMenuItem.Text = "Uncheck all"
        ElseIf tmpCounter = 0 Then
            Main.CheckAllToolStripMenuItem.Checked = False
            Main.CheckAllToolStripMenuItem.Text = "Check all"
        End If


        If tmpCounter > 0 Then
            Main.ToolStripDownload.Enabled = True
        Else
            Main.ToolStripDownload.Enabled = False
        End If

        Main.MainDataGridView.Columns(7).HeaderText = "Updates: " & tmpCounter & "/" & Main.MainDataGridView.Rows.Count & "   (" & GetFileSize(tmpVolume) & ")"
    End Sub

    ''' <summary>
    ''' These properties are private, so only this class's shared methods read entries. They return
    ''' the fields set once by the constructor.
    ''' </summary>
    Private ReadOnly Property [Checked]() As Boolean
        Get
            Return Me._checked
        End Get
    End Property

    Private ReadOnly Property Counter() As Integer
        Get
            Return Me._counter
        End Get
    End Property

    Private ReadOnly Property Datum() As Date
        Get
            Return Me._datum
        End Get
    End Property

    Private ReadOnly Property UpdateType() As String
        Get
            Return Me._updatetype
        End Get
    End Property

    Private ReadOnly Property KBArticle() As String
        Get
            Return Me._kbarticle
        End Get
    End Property


    Private ReadOnly Property SizeStr() As String
        Get
            Return Me._sizestr
        End Get
    End Property

    ''' <summary>
    ''' The raw byte count compared with on-disk file lengths in ListUpdates and GetFileList.
    ''' </summary>
    Private ReadOnly Property SizeLng() As Long
        Get
            Return Me._sizelng
        End Get
    End Property

    Private ReadOnly Property Name() As String
        Get
            Return Me._name
        End Get
    End Property

    Private ReadOnly Property Url() As String
        Get
            Return Me._url
        End Get
    End Property

    Private ReadOnly Property Category() As String
        Get
            Return Me._category
        End Get
    End Property

    Private ReadOnly Property Text() As String
        Get
            Return Me._text
        End Get
    End Property

    Private ReadOnly Property UpdateID() As String
        Get
            Return Me._updateid
        End Get
    End Property

    ''' <summary>
    ''' Can be Nothing for rows not built from bundled updates, which is why callers test it before
    ''' counting.
    ''' </summary>
    Private ReadOnly Property SupersededList() As List(Of String)
        Get
            Return Me._supersededlist
        End Get
    End Property
End Class

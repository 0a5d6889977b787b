Imports System.Xml.Linq

''' <summary>Writes the catalogue that the Windows Update stand-in reads, in a new folder of its own.</summary>
Friend Module Catalogue
    Friend Function Write() As String
        Dim folder = Repository.Folder()
        Dim file = Path.Combine(folder, "catalogue.xml")
        Standard().Save(file)
        Environment.SetEnvironmentVariable("WUAPI_CATALOGUE", file)
        Return folder
    End Function

    ''' <summary>One installed, one hidden, one superseded by another, one driver; software has bundled updates.</summary>
    Friend Function Standard() As XElement
        Return <Updates>
                   <Update ID="u1" Title="Security Update (KB1000001)" IsInstalled="0" IsHidden="0" Date="2014-04-08" KB="1000001">
                       <Category>Security Updates</Category><Category>Windows 8.1</Category>
                       <Update ID="b1" Size="3000"><Download>http://download.windowsupdate.com/d/windows8.1-kb1000001-x64_0000000000000000000000000000000000000001.msu</Download></Update>
                   </Update>
                   <Update ID="u2" Title="Update (KB1000002)" IsInstalled="0" IsHidden="0" Date="2014-06-10" KB="1000002">
                       <Category>Updates</Category><Category>Windows 8.1</Category>
                       <Update ID="b2" Size="1000"><Download>http://download.windowsupdate.com/c/windows8.1-kb1000002-x64_0000000000000000000000000000000000000002.cab</Download></Update>
                   </Update>
                   <Update ID="u3" Title="Cumulative Update (KB1000003)" IsInstalled="0" IsHidden="0" Date="2014-08-12" KB="1000003">
                       <Category>Security Updates</Category><Category>Windows 8.1</Category>
                       <Supersedes>u2</Supersedes>
                       <Update ID="b3" Size="2000"><Download>http://download.windowsupdate.com/d/windows8.1-kb1000003-x64_0000000000000000000000000000000000000003.cab</Download></Update>
                       <Update ID="b4" Size="500"><Download>http://download.windowsupdate.com/d/windows8.1-kb1000003-x64-express_0000000000000000000000000000000000000004.exe</Download></Update>
                   </Update>
                   <Update ID="u5" Title="Office Service Pack (KB1000005)" IsInstalled="1" IsHidden="0" Date="2014-02-25" KB="1000005">
                       <Category>Office 2013</Category><Category>Service Packs</Category>
                       <Update ID="b5" Size="4000"><Download>http://download.windowsupdate.com/m/office2013sp1-kb1000005-x86_0000000000000000000000000000000000000005.exe</Download></Update>
                   </Update>
                   <Update ID="u6" Title="Hidden Update (KB1000006)" IsInstalled="0" IsHidden="1" Date="2014-03-11" KB="1000006">
                       <Category>Updates</Category><Category>Windows 8.1</Category>
                       <Update ID="b6" Size="100"><Download>http://download.windowsupdate.com/m/windows8.1-kb1000006-x64_0000000000000000000000000000000000000006.cab</Download></Update>
                   </Update>
                   <Update ID="u7" Title="Net Driver" Type="Driver" IsInstalled="0" IsHidden="0" Date="2014-05-01" Size="6000">
                       <Category>Drivers</Category><Category>Network</Category>
                       <Download>http://download.windowsupdate.com/m/netdriver_0000000000000000000000000000000000000007.cab</Download>
                   </Update>
               </Updates>
    End Function

    ''' <summary>The file names in the grid, top to bottom.</summary>
    Friend Function Listed() As List(Of String)
        ' Column 7 holds the file name, and rows are read in grid order, so the result shows the
        ' order in which the program listed them.
        Return Gui.Main.MainDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(7).Value.ToString).ToList()
    End Function
End Module

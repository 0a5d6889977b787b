' Stand-in for the Windows Update agent's COM types (WUApiLib), with only the members that the
' program calls. The updates come from a catalogue file (XML) whose path the environment variable
' WUAPI_CATALOGUE gives; the services that were added and registered are kept in the file
' <catalogue>.services beside it. The catalogue looks like this (Update elements inside an Update
' are its bundled updates; Supersedes names the ID of an update that this one supersedes):
'   <Updates>
'     <Update ID="..." Title="..." IsInstalled="0" IsHidden="0" Type="Software" Date="2014-04-08" KB="2919355">
'       <Category>Security Updates</Category><Category>Windows 8.1</Category>
'       <Supersedes>...</Supersedes>
'       <Update ID="..." Title="..." Size="1234"><Download>http://.../name_(40 hex digits).msu</Download></Update>
'     </Update>
'   </Updates>
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

''' <summary>
''' Only ssDefault exists here, while the Windows Update agent's enumeration also has values for a
''' managed server, Windows Update and other services.
''' </summary>
Public Enum ServerSelection
    ssDefault = 0
End Enum

Public Interface IUpdateSession3
    Function CreateUpdateServiceManager() As UpdateServiceManager
    Function CreateUpdateSearcher() As IUpdateSearcher
End Interface

Public Interface IUpdateSearcher
    Property ServerSelection As ServerSelection
    Property IncludePotentiallySupersededUpdates As Boolean
    Property Online As Boolean
    Function Search(criteria As String) As ISearchResult
End Interface

Public Interface ISearchResult
    ReadOnly Property Updates As List(Of IUpdate)
End Interface

Public Interface IUpdate
    ReadOnly Property Title As String
    ReadOnly Property Identity As UpdateIdentity
    ReadOnly Property LastDeploymentChangeTime As Date
    ReadOnly Property MaxDownloadSize As Long
    ReadOnly Property Categories As List(Of Category)
    ReadOnly Property KBArticleIDs As List(Of String)
    ReadOnly Property SupersededUpdateIDs As List(Of String)
    ReadOnly Property DownloadContents As List(Of UpdateDownloadContent)
    ReadOnly Property BundledUpdates As List(Of IUpdate)
End Interface

Public Class Category
    Public Property Name As String
End Class

Public Class UpdateIdentity
    Public Property UpdateID As String
End Class

Public Class UpdateDownloadContent
    Public Property DownloadUrl As String
End Class

Public Class UpdateService
    Public Property ServiceID As String
    Public Property IsRegisteredWithAU As Boolean
End Class

Public Class UpdateServiceRegistration
    Public Property Service As UpdateService
End Class

Public Class UpdateSession
    Implements IUpdateSession3

    Friend Shared ReadOnly Property CataloguePath As String
        Get
            Return If(Environment.GetEnvironmentVariable("WUAPI_CATALOGUE"), "wuapi-catalogue.xml")
        End Get
    End Property

    Public Function CreateUpdateServiceManager() As UpdateServiceManager Implements IUpdateSession3.CreateUpdateServiceManager
        Return New UpdateServiceManager(CataloguePath & ".services")
    End Function

    Public Function CreateUpdateSearcher() As IUpdateSearcher Implements IUpdateSession3.CreateUpdateSearcher
        Return New UpdateSearcher()
    End Function
End Class

Public Class UpdateServiceManager
    Private ReadOnly _file As String

    Public ReadOnly Property Services As New List(Of UpdateService)

    Friend Sub New(file As String)
        _file = file
        If IO.File.Exists(file) Then
            For Each line In IO.File.ReadAllLines(file)
                Dim fields = line.Split(";"c)
                Services.Add(New UpdateService With {.ServiceID = fields(0), .IsRegisteredWithAU = Boolean.Parse(fields(1))})
            Next
        End If
    End Sub

    Public Function QueryServiceRegistration(serviceID As String) As UpdateServiceRegistration
        Dim service = Services.Find(Function(s) s.ServiceID = serviceID)
        If service Is Nothing Then Throw New ArgumentException("The service is not registered: " & serviceID)
        Return New UpdateServiceRegistration With {.Service = service}
    End Function

    ''' <summary>
    ''' Here flags and authorizationCabPath are ignored and only the ID is recorded, whereas the
    ''' Windows Update agent uses both when it adds the service.
    ''' </summary>
    Public Sub AddService2(serviceID As String, flags As Integer, authorizationCabPath As String)
        If Services.Find(Function(s) s.ServiceID = serviceID) Is Nothing Then
            Services.Add(New UpdateService With {.ServiceID = serviceID})
        End If
        Save()
    End Sub

    Public Sub RegisterServiceWithAU(serviceID As String)
        QueryServiceRegistration(serviceID).Service.IsRegisteredWithAU = True
        Save()
    End Sub

    Private Sub Save()
        File.WriteAllLines(_file, Services.Select(Function(s) s.ServiceID & ";" & s.IsRegisteredWithAU.ToString()))
    End Sub
End Class

Friend Class UpdateSearcher
    Implements IUpdateSearcher, ISearchResult

    ''' <summary>
    ''' Search never reads ServerSelection or Online, whereas in the Windows Update agent they
    ''' choose the server and whether the search goes online or stays with local data.
    ''' </summary>
    Public Property ServerSelection As ServerSelection Implements IUpdateSearcher.ServerSelection
    Public Property IncludePotentiallySupersededUpdates As Boolean Implements IUpdateSearcher.IncludePotentiallySupersededUpdates
    Public Property Online As Boolean Implements IUpdateSearcher.Online
    Public ReadOnly Property Updates As New List(Of IUpdate) Implements ISearchResult.Updates

    ''' <summary>
    ''' Reads criteria of terms Name=Value on IsInstalled, IsHidden and Type, joined by "and" and
    ''' "or" ("and" binds first), and returns the updates of the catalogue that match them. An update
    ''' that another update of the catalogue supersedes is left out unless
    ''' IncludePotentiallySupersededUpdates is True.
    ''' </summary>
    Public Function Search(criteria As String) As ISearchResult Implements IUpdateSearcher.Search
        ' Only IsInstalled, IsHidden and Type terms are understood and any other term throws
        ' ArgumentException, while the Windows Update agent also accepts criteria such as UpdateID
        ' or CategoryIDs.
        Dim alternatives As New List(Of List(Of KeyValuePair(Of String, String)))
        For Each alternative In Regex.Split(criteria, "\s+or\s+", RegexOptions.IgnoreCase)
            Dim terms As New List(Of KeyValuePair(Of String, String))
            For Each term In Regex.Split(alternative, "\s+and\s+", RegexOptions.IgnoreCase)
                Dim m = Regex.Match(term, "^\s*(IsInstalled|IsHidden|Type)\s*=\s*('?)(\w+)\2\s*$", RegexOptions.IgnoreCase)
                If Not m.Success Then Throw New ArgumentException("The search criteria cannot be read: " & term)
                terms.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(3).Value))
            Next
            alternatives.Add(terms)
        Next

        Dim all = XDocument.Load(UpdateSession.CataloguePath).Root.Elements("Update").ToList()
        Dim superseded = all.Elements("Supersedes").Select(Function(s) s.Value).ToList()
        Updates.Clear()
        For Each element In all
            If Not IncludePotentiallySupersededUpdates AndAlso superseded.Contains(element.@ID) Then Continue For
            If alternatives.Any(Function(terms) terms.All(Function(t) String.Equals(Attribute(element, t.Key), t.Value, StringComparison.OrdinalIgnoreCase))) Then
                Updates.Add(New CatalogueUpdate(element))
            End If
        Next
        Return Me
    End Function

    Private Shared Function Attribute(element As XElement, name As String) As String
        Dim value = element.Attributes().FirstOrDefault(Function(a) String.Equals(a.Name.LocalName, name, StringComparison.OrdinalIgnoreCase))
        If value IsNot Nothing Then Return value.Value
        Return If(String.Equals(name, "Type", StringComparison.OrdinalIgnoreCase), "Software", "0")
    End Function
End Class

Friend Class CatalogueUpdate
    Implements IUpdate

    Public ReadOnly Property Title As String Implements IUpdate.Title
    Public ReadOnly Property Identity As UpdateIdentity Implements IUpdate.Identity
    Public ReadOnly Property LastDeploymentChangeTime As Date Implements IUpdate.LastDeploymentChangeTime
    Public ReadOnly Property MaxDownloadSize As Long Implements IUpdate.MaxDownloadSize
    Public ReadOnly Property Categories As List(Of Category) Implements IUpdate.Categories
    Public ReadOnly Property KBArticleIDs As New List(Of String) Implements IUpdate.KBArticleIDs
    Public ReadOnly Property SupersededUpdateIDs As List(Of String) Implements IUpdate.SupersededUpdateIDs
    Public ReadOnly Property DownloadContents As List(Of UpdateDownloadContent) Implements IUpdate.DownloadContents
    Public ReadOnly Property BundledUpdates As List(Of IUpdate) Implements IUpdate.BundledUpdates

    Friend Sub New(element As XElement)
        Title = element.@Title
        Identity = New UpdateIdentity With {.UpdateID = element.@ID}
        If element.@Date IsNot Nothing Then LastDeploymentChangeTime = Date.Parse(element.@Date, Globalization.CultureInfo.InvariantCulture)
        MaxDownloadSize = CLng(element.@Size)
        Categories = element.Elements("Category").Select(Function(c) New Category With {.Name = c.Value}).ToList()
        If element.@KB IsNot Nothing Then KBArticleIDs.Add(element.@KB)
        SupersededUpdateIDs = element.Elements("Supersedes").Select(Function(s) s.Value).ToList()
        DownloadContents = element.Elements("Download").Select(Function(d) New UpdateDownloadContent With {.DownloadUrl = d.Value}).ToList()
        BundledUpdates = element.Elements("Update").Select(Function(u) CType(New CatalogueUpdate(u), IUpdate)).ToList()
    End Sub
End Class

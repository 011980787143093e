' Fetches shared code snippets from a remote service, publishes new ones, keeps the user's own
' saved snippets in a local SQLite table, and reads and writes a user config file in the Documents
' folder. Remote lists are parsed from midifuncode elements into CodeItem objects, and publishing
' posts an element of the same shape, so the two sides agree on attributes. All methods except
' GetMidList catch every exception and return a fallback (an empty list, Nothing, 0 or False), so
' callers see failures only through those values.
Imports System.Net
Imports System.Text
Imports System.Web
Imports System.Xml.Linq
Imports SQLite

Public Class DataHelper

    ''' <summary>
    ''' Built once and shared by all the local-store methods below.
    ''' </summary>
    Private Shared SqlHelper As SqliteHelper = New SqliteHelper("db.v1")

    Public Shared Async Function GetList(page As Integer, pageSize As Integer) As Task(Of List(Of CodeItem))
        Dim infos As New List(Of CodeItem)
        Try
            Dim wc = New WebClient
            Dim rxs = Await wc.DownloadStringTaskAsync(New Uri($"http://codeshare.example/App_Apps/MidiFun/dongtai?page={page}&pagesize={pageSize}"))
            Dim xe = XElement.Parse(rxs)

            ' pubtime keeps the first eight characters of the date attribute, the day part of a
            ' yyyyMMddHHmmss stamp like the one PubCodeAsync sends. A missing date attribute
            ' throws here, so infos stays the empty list.
            infos = (From it In xe.Descendants(XName.Get("midifuncode")) Select New CodeItem With {
                    .title = it.@title, .publisher = it.@uname, .pubtime = it.@date.Substring(0, 8), .code = it.Value
                }).ToList()

            ' The server's total count is carried in Capacity. If total is below the parsed count,
            ' the setter throws, but infos is already assigned, so the parsed items are still
            ' returned.
            infos.Capacity = CInt(xe.@total)

        Catch ex As Exception

        End Try

        Return infos
    End Function

    Public Shared Async Function GetTopList(page As Integer, pageSize As Integer) As Task(Of List(Of CodeItem))
        Dim infos As New List(Of CodeItem)
        Try
            Dim wc = New WebClient
            Dim rxs = Await wc.DownloadStringTaskAsync(New Uri($"http://codeshare.example/App_Apps/MidiFun/top?page={page}&pagesize={pageSize}"))
            Dim xe = XElement.Parse(rxs)

            ' Same parsing as GetList, from the top endpoint.
            infos = (From it In xe.Descendants(XName.Get("midifuncode")) Select New CodeItem With {
                    .title = it.@title, .publisher = it.@uname, .pubtime = it.@date.Substring(0, 8), .code = it.Value
                }).ToList()

            infos.Capacity = CInt(xe.@total)

        Catch ex As Exception

        End Try

        Return infos
    End Function

    Public Shared Async Function PubCodeAsync(title As String, code As String, uname As String, contect As String) As Task(Of Boolean)
        Try
            ' The code goes into a CDATA section so its markup characters survive as text.
            Dim uploadXml = <midifuncode id="" title=<%= title %> uname=<%= uname %> contect=<%= contect %> date=<%= DateTime.Now.ToString("yyyyMMddHHmmss") %>><%= New XCData(code) %></midifuncode>

            Dim rxs = uploadXml.ToString
            Dim wc = New WebClient()
            wc.Encoding = Encoding.UTF8
            wc.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            Dim userguid = Guid.NewGuid
            ' The cert header is the digit count of seven hex characters from a new GUID, followed
            ' by those characters. For example, "a1b2c3d" has three digits and gives "3a1b2c3d".
            Dim userid = userguid.ToString("N").Substring(0, 7)
            Dim reg = New System.Text.RegularExpressions.Regex("\d")
            Dim numcount = reg.Matches(userid).Count
            Dim ucert = $"{numcount}{userid}"
            wc.Headers.Add("cert", ucert)
            Dim pnvs = New Specialized.NameValueCollection
            ' The XML is URL-encoded before being placed in the data form field.
            pnvs.Add("data", HttpUtility.UrlEncode(rxs))
            Dim resultBytes = Await wc.UploadValuesTaskAsync(New Uri("http://codeshare.example/App_Apps/MidiFun/add"), "POST", pnvs)
            ' Success is only a reply that reads OK after trimming, in any letter case.
            If Encoding.UTF8.GetString(resultBytes).Trim.ToUpper = "OK" Then
                Return True
            End If
        Catch ex As Exception

        End Try

        Return False

    End Function


    Public Shared Function GetConfig() As XElement
        Try
            Dim configfile = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "config.xml")

            If System.IO.File.Exists(configfile) Then
                Return XElement.Parse(System.IO.File.ReadAllText(configfile))
            Else
                ' With no file yet, an empty user entry is returned so callers can fill in name
                ' and contact.
                Return <config><uinfo name="" contact=""></uinfo></config>
            End If
        Catch ex As Exception
            ' A read or parse failure yields Nothing rather than the default, so callers must
            ' check for null.
            Return Nothing
        End Try
    End Function

    Public Shared Function SaveConfig(xe As XElement) As Boolean
        Try
            Dim configfile = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "config.xml")
            ' Overwrites any existing file completely.
            System.IO.File.WriteAllText(configfile, xe.ToString)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function



    Public Shared Async Function GetMineList(page As Integer, pageSize As Integer) As Task(Of List(Of CodeItem))
        Try
            Return Await SqlHelper.GetMineCodes(page, pageSize)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Public Shared Async Function GetMineCount() As Task(Of Integer)
        Try
            Return Await SqlHelper.GetMineCodesCount()
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Shared Async Function AddMineList(code As CodeItem) As Task(Of Boolean)
        Try
            ' A nonzero count from the store counts as saved.
            Return Await SqlHelper.SaveCodeToMine(code) <> 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Async Function DropMineCode(code As CodeItem) As Task(Of Integer)
        Try
            ' Returns the store's result, or 0 on failure.
            Return Await SqlHelper.DeleteCodeFromMine(code)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Shared Function GetMidList() As IEnumerable
        ' A fixed list of four entries, all with the same URL, title and publisher.
        Dim xe = <data>
                     <item>http://codeshare.example/App_Apps/Health/demo.mid</item>
                     <item>http://codeshare.example/App_Apps/Health/demo.mid</item>
                     <item>http://codeshare.example/App_Apps/Health/demo.mid</item>
                     <item>http://codeshare.example/App_Apps/Health/demo.mid</item>
                 </data>

        Return (From it In xe.Descendants(XName.Get("item")) Select New MidItem With {
                    .title = "一首旋律", .publisher = "示例用户", .url = it.Value
                }).ToList
    End Function

    ''' <summary>
    ''' A list that also carries a Total count for paging.
    ''' </summary>
    Class InfoList(Of T)
        Inherits List(Of T)
        Public Property Total As Integer
    End Class

    ''' <summary>
    ''' Maps to the MineCodes table, keyed by id.
    ''' </summary>
    <Table("MineCodes")>
    Class CodeItem
        <PrimaryKey> Public Property id As String
        Public Property title As String
        Public Property publisher As String
        Public Property pubtime As String
        Public Property code As String

        Public Sub New()
            ' Each new item gets a 32-character hex id, so remotely parsed items never share an
            ' id.
            Me.id = Guid.NewGuid.ToString("N")
        End Sub

        ''' <summary>
        ''' Keeps a given id, for example to match a row already stored.
        ''' </summary>
        Public Sub New(_id As String)
            Me.id = _id
        End Sub
    End Class

    Class MidItem
        Public Property title As String
        Public Property publisher As String
        Public Property pubtime As String
        Public Property url As String
    End Class
End Class

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml
Imports LeadAssembler
Imports LeadAssembler.Library
Imports Xunit

''' <summary>The public helpers bundled in the program: Library.Xml, Library.EventLog, the dataset helpers of Library.Sql and WebClientRequest.</summary>
Public Class HelperTests
    ''' <summary>
    ''' Library.Xml keeps its error state (IsError, ErrorMessage) on the instance, so the IsError
    ''' check at the end covers every call made with this one object.
    ''' </summary>
    <Fact>
    Public Sub XmlNodesAndAttributesAreReadAddedInsertedAndRemoved()
        Dim xml As New Library.Xml
        Dim doc As XmlDocument = xml.LoadXml("<lead id=""1""><customer><name>Ana</name></customer><vehicle/></lead>")
        ' GetElement finds "name" although it is nested inside customer, so it searches below the
        ' root and is not limited to the root's children.
        Assert.Equal("Ana", xml.GetElement(doc, "name"))
        Assert.Equal("1", xml.GetAttribute(doc, "lead", "id"))
        ' GetNodeList and then GetNode give back the customer element, and GetElement accepts that
        ' node in place of a whole document.
        Assert.Equal("Ana", xml.GetElement(xml.GetNode(xml.GetNodeList(doc, "customer")), "name"))

        Assert.True(xml.AddAttribute("vehicle", "interest", "buy", doc))
        ' InsertAfter takes the parent, the sibling to place against, the new element's name and
        ' its text; InsertBefore takes the same arguments.
        Assert.True(xml.InsertAfter("customer", "name", "phone", "555", doc))
        Assert.True(xml.InsertBefore("customer", "name", "title", "Ms", doc))
        ' The two trailing arguments put one attribute on the new element, as kind="form" in the
        ' expected XML shows.
        Assert.True(xml.InsertBefore("lead", "vehicle", "source", "web", doc, "kind", "form"))
        ' Title goes before name and phone after it; source goes between customer and vehicle, and
        ' the vehicle attribute appears in the output.
        Assert.Equal("<lead id=""1""><customer><title>Ms</title><name>Ana</name><phone>555</phone></customer><source kind=""form"">web</source><vehicle interest=""buy"" /></lead>", doc.OuterXml)

        Assert.True(xml.RemoveNode("vehicle", doc))
        Assert.True(xml.RemoveChildNode("phone", doc, "customer"))
        ' Without a parent name RemoveChildNode still finds title inside customer.
        Assert.True(xml.RemoveChildNode("title", doc))
        Dim file As String = Path.Combine(NewFolder(), "lead.xml")
        ' Given a file path, AddNode saves the whole document there, so the reload below also
        ' shows the three earlier removals.
        Assert.True(xml.AddNode("email", "ana@example.com", doc, "customer", "type", "home", file))
        Assert.Equal("<lead id=""1""><customer><name>Ana</name><email type=""home"">ana@example.com</email></customer><source kind=""form"">web</source></lead>", xml.LoadXmlFromFile(file).OuterXml)
        Assert.False(xml.IsError)
    End Sub

    <Fact>
    Public Sub XmlErrorsSetTheErrorState()
        Dim xml As New Library.Xml
        Dim doc As XmlDocument = xml.LoadXml("<lead><name>Ana</name></lead>")
        ' A missing element yields Nothing and sets IsError rather than throwing.
        Assert.Null(xml.GetElement(doc, "missing"))
        Assert.True(xml.IsError)
        Assert.False(xml.RemoveNode("missing", doc))
        Assert.False(xml.AddNode("email", "x", New XmlDocument))
        ' An XmlDocument with no root counts as not loaded, and the message names that case.
        Assert.Equal("XML not loaded", xml.ErrorMessage)

        ' Malformed XML makes LoadXml return Nothing and leaves a non-empty message.
        Assert.Null(xml.LoadXml("<lead><name>"))
        Assert.True(xml.IsError)
        Assert.NotEqual("", xml.ErrorMessage)
    End Sub

    <Fact>
    Public Sub EventLogEntryLandsInTheNamedLog()
        ' Reading EventLogFolder runs the module initializer in Fixtures, which points Mono's
        ' event log at that folder before this first entry is written.
        Dim folder As String = EventLogFolder
        Assert.True(New Library.EventLog().WriteEventLog("HelperTests", "Written by the helper test", EventLogEntryType.Warning))
        ' The log name becomes a subfolder of the event log folder, and LogText reads the entries
        ' from there.
        Assert.Contains("Written by the helper test", LogText("HelperTests", folder))
    End Sub

    <Fact>
    Public Sub DatasetRowsAndColumnsBecomeSeparatedText()
        Dim data As New DataSet
        Dim table As DataTable = data.Tables.Add()
        table.Columns.Add("code")
        table.Columns.Add("name")
        table.Rows.Add("D1", " Dealer One ")
        table.Rows.Add("D2", "Dealer Two")
        table.Rows.Add("D3", DBNull.Value)
        Dim sql As New Sql
        Dim rows() As String = Nothing
        ' Only the first character of the separator counts.
        Assert.True(sql.FillArrayWithDataset(data, rows, "|;"))
        ' Values are trimmed, as " Dealer One " shows, and DBNull becomes an empty field, as "D3|"
        ' shows.
        Assert.Equal({"D1|Dealer One", "D2|Dealer Two", "D3|"}, rows)
        Assert.Equal("code|name", sql.GetColumns(data, "|"))

        ' A space separator is refused, and the output array is reset to Nothing.
        Assert.False(sql.FillArrayWithDataset(data, rows, " "))
        Assert.Equal("Invalid separator", sql.ErrorMessage)
        Assert.Null(rows)
    End Sub

    ''' <summary>An HTTP server on localhost that answers each request with what it received; /missing answers 404.</summary>
    Private Shared Function StartServer(ByVal received As List(Of String)) As String
        ' A listener on port 0 gets a free port from the operating system; it is stopped at once
        ' so that HttpListener can claim the same port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim prefix As String = "http://localhost:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        Dim listener As New HttpListener
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim worker As New Threading.Thread(
            Sub()
                ' The loop serves requests until the process ends, one after another on this
                ' thread, and records method, content type and body for the assertions.
                Do
                    Dim context As HttpListenerContext = listener.GetContext()
                    Dim body As String = New StreamReader(context.Request.InputStream).ReadToEnd()
                    received.Add(context.Request.HttpMethod & " " & context.Request.ContentType & " " & body)
                    ' A 404 response still carries the reply body, so the client must act on the
                    ' status to give its own message.
                    If context.Request.Url.AbsolutePath = "/missing" Then context.Response.StatusCode = 404
                    Dim reply As Byte() = Text.Encoding.UTF8.GetBytes("reply to " & context.Request.HttpMethod & " " & body)
                    context.Response.OutputStream.Write(reply, 0, reply.Length)
                    context.Response.Close()
                Loop
            End Sub)
        ' As a background thread it does not keep the test process alive after the tests finish.
        worker.IsBackground = True
        worker.Start()
        Return prefix
    End Function

    <Fact>
    Public Sub WebRequestsPostFormEncodedAndGetTheReply()
        Dim received As New List(Of String)
        Dim url As String = StartServer(received)
        Dim client As New WebClientRequest
        ' The space in "John Doe" arrives as "+", so WebRequestPost form-encodes the data and sets
        ' the urlencoded content type.
        Assert.Equal("reply to POST name=John+Doe&x=1", client.WebRequestPost(url & "leads", "name=John Doe&x=1"))
        Assert.Equal("POST application/x-www-form-urlencoded name=John+Doe&x=1", received(0))
        Assert.Equal("reply to GET ", client.WebRequestGet(url & "leads"))
        ' On a 404 WebRequestGet returns this fixed text instead of the server's reply body.
        Assert.Equal("The request URL could not be found or was malformed", client.WebRequestGet(url & "missing"))
    End Sub
End Class

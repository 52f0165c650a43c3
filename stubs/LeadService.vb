' Stand-in for the lead web service, which can't be had here: SOAP 1.1 over HTTP on
' http://localhost:8080/webservices/leadmanager.asmx, serving GetADFLead only, the one operation
' LeadAssembler calls. It builds each lead from that lead's record in the leads database
' (stp_ldas_GetTradeRecord): format 4 as a text lead, every other format as ADF XML. NPL leaves the
' price out. Any other request gets a SOAP fault.
Imports System.Net
Imports System.Text
Imports System.Xml.Linq
Imports MySqlConnector

Public Class LeadService
    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly Contract As XNamespace = "http://Miveren.Globals.Leads.ServiceContracts/2008/04"

    Public Shared Sub Listen(ByVal prefix As String)
        Dim listener As New HttpListener
        listener.Prefixes.Add(prefix)
        listener.Start()
        Do
            Handle(listener.GetContext())
        Loop
    End Sub

    Private Shared Sub Handle(ByVal context As HttpListenerContext)
        Dim status As Integer = 200
        Dim content As XElement
        Try
            ' Any GET, including a request for ?WSDL, gets a SOAP fault with status 500 in this
            ' stub, whereas an ASP.NET .asmx service answers GET with its help page and ?WSDL with
            ' its service description.
            If Not context.Request.Url.AbsolutePath.Equals("/webservices/leadmanager.asmx", StringComparison.OrdinalIgnoreCase) OrElse context.Request.HttpMethod <> "POST" Then
                Throw New ArgumentException("The lead web service stand-in serves only POST /webservices/leadmanager.asmx.")
            End If
            Dim operation As XElement = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Elements().First()
            ' This stub picks the operation from the first element of the SOAP body and ignores
            ' the SOAPAction header, whereas an ASP.NET .asmx service routes on SOAPAction by
            ' default.
            If operation.Name <> Contract + "GetADFLead" Then
                Throw New ArgumentException("The lead web service stand-in does not serve " & operation.Name.LocalName & ".")
            End If
            Dim lead As String = GetADFLead(CLng(operation.Element(Contract + "LeadID")), CBool(operation.Element(Contract + "NPL")), CInt(operation.Element(Contract + "FormatID")))
            content = New XElement(Contract + "GetADFLeadResponse", New XElement(Contract + "GetADFLeadResult", lead))
        Catch ex As Exception
            status = 500
            content = New XElement(Soap + "Fault",
                New XElement("faultcode", If(TypeOf ex Is ArgumentException, "soap:Client", "soap:Server")),
                New XElement("faultstring", ex.Message))
        End Try
        Dim envelope As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", content))
        Dim body As Byte() = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & envelope.ToString(SaveOptions.DisableFormatting))
        context.Response.StatusCode = status
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = body.Length
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

    Private Shared Function GetADFLead(ByVal leadId As Long, ByVal npl As Boolean, ByVal formatId As Integer) As String
        Dim lead As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Using connection As MySqlConnection = OpenMariaDb("leads")
            Using command As New MySqlCommand("CALL stp_ldas_GetTradeRecord(@id)", connection)
                command.Parameters.AddWithValue("@id", leadId)
                Using reader As MySqlDataReader = command.ExecuteReader()
                    If Not reader.Read() Then Throw New InvalidOperationException("Lead " & leadId & " was not found.")
                    For i As Integer = 0 To reader.FieldCount - 1
                        lead(reader.GetName(i)) = If(reader.IsDBNull(i), "", reader.GetValue(i))
                    Next
                End Using
            End Using
        End Using
        Dim price As String = Dollars(lead("price")) & " - " & Dollars(lead("higherprice"))
        If formatId = 4 Then
            Dim text As New StringBuilder
            text.Append("Transaction ID: ").Append(leadId).Append(vbCrLf).Append(vbCrLf)
            text.Append("** Customer Information **").Append(vbCrLf)
            text.Append("First Name: ").Append(lead("name")).Append(vbCrLf)
            text.Append("Last Name: ").Append(lead("lastname")).Append(vbCrLf)
            text.Append("Day Phone: ").Append(lead("phone")).Append(vbCrLf)
            text.Append("E-Mail: ").Append(lead("email")).Append(vbCrLf)
            text.Append("Zip Code: ").Append(lead("zip")).Append(vbCrLf).Append(vbCrLf)
            text.Append("** Taldevel Information **").Append(vbCrLf)
            text.Append("Vehicle: ").Append(lead("year")).Append(" ").Append(lead("make")).Append(" ").Append(lead("model")).Append(" ").Append(lead("style")).Append(vbCrLf)
            text.Append("Color: ").Append(lead("color")).Append(vbCrLf)
            text.Append("Mileage: ").Append(lead("miles")).Append(vbCrLf)
            If Not npl Then text.Append("Estimated Value: ").Append(price).Append(vbCrLf)
            text.Append(vbCrLf)
            text.Append("** Comments **").Append(vbCrLf)
            text.Append(lead("leadcomments")).Append(vbCrLf)
            Return text.ToString()
        End If
        Dim tradeIn As New XElement("vehicle", New XAttribute("interest", "taldevel"), New XAttribute("status", "used"),
            New XElement("year", lead("year")), New XElement("make", lead("make")), New XElement("model", lead("model")),
            New XElement("vin", lead("vin")), New XElement("odometer", New XAttribute("units", "mi"), lead("miles")),
            New XElement("colorcombination", New XElement("exteriorcolor", lead("color"))))
        If Not npl Then tradeIn.Add(New XElement("price", New XAttribute("type", "appraisal"), New XAttribute("currency", "USD"), price))
        Dim adf As New XElement("adf", New XElement("prospect",
            New XElement("id", New XAttribute("sequence", 1), New XAttribute("source", "LeadManager"), leadId),
            New XElement("requestdate", CDate(lead("createddate")).ToString("s")),
            New XElement("vehicle", New XAttribute("interest", "buy"), New XAttribute("status", "new"),
                New XElement("year", lead("newyear")), New XElement("make", lead("newmake")), New XElement("model", lead("newmodel"))),
            tradeIn,
            New XElement("customer",
                New XElement("contact",
                    New XElement("name", New XAttribute("part", "first"), lead("name")),
                    New XElement("name", New XAttribute("part", "last"), lead("lastname")),
                    New XElement("email", lead("email")), New XElement("phone", lead("phone")),
                    New XElement("address", New XElement("postalcode", lead("zip")))),
                New XElement("comments", lead("leadcomments"))),
            New XElement("vendor", New XElement("vendorname", lead("dname")))))
        Return "<?xml version=""1.0""?>" & vbCrLf & "<?adf version=""1.0""?>" & vbCrLf & adf.ToString()
    End Function

    Private Shared Function Dollars(ByVal amount As Object) As String
        Return Convert.ToDecimal(amount).ToString("$#,##0", Globalization.CultureInfo.InvariantCulture)
    End Function
End Class

Imports System.Configuration
Imports Xunit

''' <summary>The service's passes and lead builders over leads each test puts in the lead database.</summary>
Public Class PassTests
    ''' <summary>
    ''' xUnit builds a new PassTests for each test, so each test gets its own service in a fresh
    ''' application domain and starts with emptied databases.
    ''' </summary>
    Private ReadOnly service As Global.LeadAssembler.LeadAssembler = ServiceDomain.NewService()
    ''' <summary>
    ''' Leads marked Spanish are expected to carry the PreferSpanish setting text.
    ''' </summary>
    Private ReadOnly spanishComment As String = ConfigurationManager.AppSettings("PreferSpanish")

    Public Sub New()
        ClearDatabases()
    End Sub

    <Fact>
    Public Sub CheckEmailLeadPastTheWaitIsMarkedForTheRepository()
        AddDealer("D1", False)
        ' A checkemail 1 lead that is 45 minutes old moves to 4, while one 5 minutes old stays at
        ' 1, so the wait lies between those two ages.
        AddLead(7101, "D1", 1, minutesAgo:=45)
        AddLead(7102, "D1", 1, minutesAgo:=5)
        service.sub_ProcessLeads()
        Assert.Equal(4, Scalar("Etradein", "SELECT checkemail FROM trades WHERE transid = @p0", 7101))
        Assert.Equal(1, Scalar("Etradein", "SELECT checkemail FROM trades WHERE transid = @p0", 7102))
    End Sub

    <Fact>
    Public Sub LeadsOfDealersOutsideTheRepositoryAreFlaggedSent()
        AddDealer("D1", False)
        AddLead(7201, "D1", 2)
        ' Checkemail values 2 and 9 are both flagged, so for a non-repository dealer the flag
        ' value does not matter.
        AddLead(7202, "D1", 9)
        service.sub_ProcessLeads()
        Assert.Equal(2, Scalar("Etradein", "SELECT COUNT(*) FROM trades WHERE leadsent = @p0", True))
        ' The log lists the transids with a carriage return after each one.
        Assert.Contains("Transactions marked as 'LeadSent' for next process: 7201" & vbCr & "7202" & vbCr, LogText("LeadAssembler"))
    End Sub

    <Fact>
    Public Sub RepositoryLeadIsAssembledPerDeliveryFormat()
        AddDealer("D2", True)
        AddLead(7301, "D2", 4, spanish:=True, comments:="Call me")
        AddDelivery("D2", 4, "sales@example.com")
        ' Both format 4 addresses should end up as recipients of a single text lead, while formats
        ' 5 and 7 each get their own leademails row.
        AddDelivery("D2", 4, "manager@example.com")
        AddDelivery("D2", 5, "crm@example.com")
        AddDelivery("D2", 7, "fax@example.com")
        service.sub_ProcessLeads()

        ' Format 7 is neither text (1) nor ADF (2), whatever format came before it.
        Assert.Equal(1, Scalar("Etradein", "SELECT COUNT(*) FROM leademails WHERE transid = @p0 AND leadtype = @p1", 7301, 0))
        Dim textLead As String = CStr(Scalar("Etradein", "SELECT leadcontent FROM leademails WHERE transid = @p0 AND leadtype = @p1", 7301, 1))
        Assert.Contains("** Taldevel Information **", textLead)
        Assert.Contains(spanishComment, textLead)
        Dim adfLead As String = CStr(Scalar("Etradein", "SELECT leadcontent FROM leademails WHERE transid = @p0 AND leadtype = @p1", 7301, 2))
        Assert.Contains("<comments>Call me" & vbCrLf & vbCrLf & spanishComment & vbCrLf & "</comments>", adfLead)
        ' Only the two format 4 addresses receive the text lead (leadtype 1), and only the format
        ' 5 address receives the ADF lead (leadtype 2).
        Assert.Equal(2, Scalar("Etradein", "SELECT COUNT(*) FROM leadrecipients r JOIN leademails e ON e.emailid = r.emailid WHERE e.leadtype = @p0", 1))
        Assert.Equal("crm@example.com", Scalar("Etradein", "SELECT r.emailto FROM leadrecipients r JOIN leademails e ON e.emailid = r.emailid WHERE e.leadtype = @p0", 2))
        ' Leadsaved is set only after the lead content and its recipients are stored.
        Assert.Equal(True, Scalar("Etradein", "SELECT leadsaved FROM trades WHERE transid = @p0", 7301))
        Assert.Contains("Transactions assembled and saved: 7301" & vbCr, LogText("LeadAssembler"))
    End Sub

    <Fact>
    Public Sub LeadWhoseContentIsNotStoredGetsNoRecipients()
        ' The lead content column holds 65,535 bytes; this lead's comments alone are longer.
        AddDealer("D2", True)
        ' 70,000 characters of comments alone exceed the content column, so storing the lead
        ' content fails.
        AddLead(7401, "D2", 2, comments:=New String("x"c, 70000))
        AddDelivery("D2", 5, "crm@example.com")
        service.sub_ProcessLeads()
        Assert.Equal(0, Scalar("Etradein", "SELECT COUNT(*) FROM leadrecipients"))
        ' When storing fails, no recipient rows are written, leadsaved stays false, and the error
        ' is logged in place of the saved line.
        Assert.Equal(False, Scalar("Etradein", "SELECT leadsaved FROM trades WHERE transid = @p0", 7401))
        Dim log As String = LogText("LeadAssembler")
        Assert.Contains("Error inserting in Gammadyne tables transid:7401", log)
        Assert.DoesNotContain("saved: 7401", log)
    End Sub

    <Fact>
    Public Sub AppointmentUpdatesAreForwardedAndAnInvalidLeadEndsThePass()
        AddDealer("D1", False)
        AddLead(7501, "D1", 2)
        AddLead(7502, "D1", 2)
        AddLead(7503, "D1", 2)
        ' Lead 7502 is made invalid; it falls between a lead with an appointment and one without.
        Exec("Etradein", "UPDATE trades SET invalidstatus = @p0 WHERE transid = @p1", 1, 7502)
        Exec("Etradein", "INSERT INTO appointments (transid, selecteddate) VALUES (@p0, @p2), (@p1, @p2)", 7501, 7502, New DateTime(2027, 1, 5, 10, 30, 0))
        service.sub_ProcessLeads()
        ' 7501's appointment reaches ccare under its transid and dealer code, and 7501 is flagged
        ' sent.
        Assert.Equal(New DateTime(2027, 1, 5, 10, 30, 0), Scalar("ccare", "SELECT apptdate FROM apptleads WHERE transid = @p0 AND dealercode = @p1", 7501, "D1"))
        Assert.Equal(True, Scalar("Etradein", "SELECT leadsent FROM trades WHERE transid = @p0", 7501))
        ' 7502 also has an appointment, but it is never forwarded.
        Assert.Equal(1, Scalar("ccare", "SELECT COUNT(*) FROM apptleads"))
        ' 7503 is left unsent, which shows the pass stopped at the invalid 7502.
        Assert.Equal(False, Scalar("Etradein", "SELECT leadsent FROM trades WHERE transid = @p0", 7503))
    End Sub

    <Fact>
    Public Sub LeadGeneratorReturnsTheAdfLeadOrNothingForAnUnknownLead()
        AddDealer("D1", False)
        AddLead(7601, "D1", 2)
        ' The transid is passed as a string, and the result is ADF XML with the transid as id and
        ' the customer's first name.
        Dim lead As String = service.fnc_LeadGenerator("7601", False)
        Assert.Contains("<id sequence=""1"" source=""LeadManager"">7601</id>", lead)
        Assert.Contains("<name part=""first"">Ana</name>", lead)

        ' An unknown transid returns an empty string and logs the transid.
        Assert.Equal("", service.fnc_LeadGenerator("7699", False))
        Assert.Contains("fnc_LeadGenerator() Transid: 7699", LogText("LeadAssembler"))
    End Sub

    <Fact>
    Public Sub TextLeadIsBuiltFromTheLeadDatabase()
        ' This dealer code is the one that gets the "Attention" header; the last assertion shows
        ' that dealer D1 gets none.
        AddDealer("1113100", False)
        AddLead(7701, "1113100", 2)
        ' The lead's zip code is looked up in zipcodes to give city and state.
        Exec("Etradein", "INSERT INTO zipcodes (zip, city, state) VALUES (@p0, @p1, @p2)", "02134", "Boston", "MA")
        Exec("Etradein", "INSERT INTO tradeequipment (transid, type, name) VALUES (@p0, @p1, @p2), (@p0, @p3, @p4), (@p0, @p3, @p5)", 7701, "TRAN", "Automatic", "EQUIP", "Sunroof", "Leather")
        Exec("Etradein", "INSERT INTO conditionreport (transid, area, part, description) VALUES (@p0, @p1, @p2, @p3)", 7701, "Body", "Door", "Dent")
        Exec("Etradein", "INSERT INTO appointments (transid, selecteddate) VALUES (@p0, @p1)", 7701, New DateTime(2027, 1, 5, 10, 30, 0))
        Exec("Etradein", "UPDATE trades SET salespersoncode = @p0 WHERE transid = @p1", "SP7", 7701)

        Dim lead As String = service.fnc_GenerateTextLead("1113100", "7701")
        Assert.StartsWith("Attention: INTERNET SALES MANAGER", lead)
        Assert.Contains("Customer Postal Address: Boston, MA, 02134", lead)
        ' The stored phone 5551234567 is printed as "(555) 123-4567".
        Assert.Contains("Day Phone: (555) 123-4567", lead)
        Assert.Contains("Transmission: Automatic", lead)
        ' The TRAN row fills the Transmission line, and the two EQUIP rows are joined with " - ".
        Assert.Contains("Equipment: Sunroof - Leather" & vbCrLf, lead)
        Assert.Contains("   Body: Door - Dent", lead)
        ' With pricerangeon 1, the prices 9000 and 10500 are printed as a range before the lead's
        ' comments.
        Assert.Contains("Comments: Estimated Value$9,000 - $10,500  Call after five.", lead)
        Assert.Contains("appointment at the dealership on Tuesday, Jan 05, 2027  10:30 AM", lead)
        ' The salesperson line closes the lead, followed by a line break.
        Assert.EndsWith("Sales Person ID: SP7" & vbCrLf, lead)

        ' Other dealers get no header.
        Assert.StartsWith("Transaction ID: 7701", service.fnc_GenerateTextLead("D1", "7701"))
    End Sub

    <Fact>
    Public Sub SpanishCommentFollowsTheTradeInBlockOrTheComments()
        AddDealer("D1", False)
        AddLead(7801, "D1", 2, spanish:=True)
        AddLead(7802, "D1", 2)
        Dim textLead As String = "** Taldevel Information **" & vbCrLf & "Year: 2015" & vbCrLf & vbCrLf & "** Comments **" & vbCrLf
        ' In a text lead (format 4) the Spanish text goes after the blank line that ends the
        ' Taldevel block, followed by three line breaks before the Comments heading.
        Assert.Equal("** Taldevel Information **" & vbCrLf & "Year: 2015" & vbCrLf & vbCrLf & spanishComment & vbCrLf & vbCrLf & vbCrLf & "** Comments **" & vbCrLf,
                     service.AddLeadCommentForSpanishLead(textLead, "7801", 4))
        Dim adfLead As String = "<vehicle interest=""taldevel""><year>2015</year></vehicle><comments>Hi</comments>"
        ' In an ADF lead (format 5) the Spanish text is added inside comments, after two line
        ' breaks, and before the closing tag.
        Assert.Equal("<vehicle interest=""taldevel""><year>2015</year></vehicle><comments>Hi" & vbCrLf & vbCrLf & spanishComment & vbCrLf & "</comments>",
                     service.AddLeadCommentForSpanishLead(adfLead, "7801", 5))
        ' No comments element, or a lead that is not Spanish: the content comes back as it was.
        Assert.Equal("<vehicle interest=""taldevel""></vehicle>", service.AddLeadCommentForSpanishLead("<vehicle interest=""taldevel""></vehicle>", "7801", 5))
        ' Lead 7802 is not Spanish, so its lead comes back unchanged.
        Assert.Equal(adfLead, service.AddLeadCommentForSpanishLead(adfLead, "7802", 5))
    End Sub
End Class

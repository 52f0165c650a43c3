Imports Xunit

''' <summary>One pass of the service (sub_ProcessLeads) over leads each test puts in the lead database.</summary>
Public Class PassTests
    Private ReadOnly service As Global.LeadAssembler.LeadAssembler = ServiceDomain.NewService()

    Public Sub New()
        ClearDatabases()
    End Sub

    <Fact>
    Public Sub CheckEmailLeadPastTheWaitIsMarkedForTheRepository()
        AddDealer("D1", False)
        AddLead(7101, "D1", 1, minutesAgo:=45)
        AddLead(7102, "D1", 1, minutesAgo:=5)
        service.sub_ProcessLeads()
        Assert.Equal(4, Scalar("Etradein", "SELECT checkemail FROM trades WHERE transid = 7101"))
        Assert.Equal(1, Scalar("Etradein", "SELECT checkemail FROM trades WHERE transid = 7102"))
    End Sub
End Class

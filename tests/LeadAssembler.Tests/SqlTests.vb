Imports System.Configuration
Imports System.Data.SqlClient
Imports LeadAssembler.Library
Imports Xunit

''' <summary>Library.Sql against the SQL Server stand-in, the way the service calls it.</summary>
Public Class SqlTests
    ''' <summary>
    ''' Each test starts from a repository dealer D100 that has lead 7001 (checkemail 2) and one
    ''' format 4 delivery address.
    ''' </summary>
    Public Sub New()
        ClearDatabases()
        AddDealer("D100", True)
        AddLead(7001, "D100", 2)
        AddDelivery("D100", 4, "sales@example.com")
    End Sub

    ''' <summary>
    ''' Builds one typed parameter for the stored procedure overloads of Sql.
    ''' </summary>
    Private Shared Function Param(ByVal name As String, ByVal type As SqlDbType, ByVal value As Object) As Sql.StoredProcedureParameters
        Return New Sql.StoredProcedureParameters With {.spName = name, .spType = type, .spValue = value}
    End Function

    <Fact>
    Public Sub StatementsAndStoredProceduresRunOnTheLeadDatabase()
        Dim sql As New Sql
        ' A procedure call with its argument written inline runs as plain statement text; its row
        ' includes the dealer's name, and RecordCount gives the row count as a Long.
        Dim trade As DataSet = sql.ReturnDataset("stp_ldas_GetTradeRecord 7001")
        Assert.Equal("Dealer D100", trade.Tables(0).Rows(0)("dname"))
        Assert.Equal(1L, sql.RecordCount)

        ' The transid is passed as the string "7001" for an Int parameter.
        Dim addresses As DataSet = sql.ReturnDatasetFromSP("stp_ldas_getDeliveryByFormatByDealer", {Param("@transid", SqlDbType.Int, "7001"), Param("@formatID", SqlDbType.TinyInt, 4)})
        Assert.Equal("sales@example.com", addresses.Tables(0).Rows(0)("deliveryAddress"))

        ' ExecuteSql returns the number of affected rows, both for statement text and for a
        ' procedure given with parameters.
        Assert.Equal(1L, sql.ExecuteSql("UPDATE trades SET hyperion = 'H2' WHERE transid = 7001"))
        Assert.Equal(1L, sql.ExecuteSql("stp_ldas_UpdateLeadFlags", {Param("@transid", SqlDbType.Int, 7001), Param("@flag", SqlDbType.Int, 1)}))
        ' ExecuteSqlWithReturn returns the procedure's return value (0 here), not a row count, and
        ' accepts inline arguments too.
        Assert.Equal(0, sql.ExecuteSqlWithReturn("stp_ldas_UpdateLeadSavedFlag", {Param("@transid", SqlDbType.Int, 7001)}))
        Assert.Equal(True, Scalar("Etradein", "SELECT leadsaved FROM trades WHERE transid = @p0", 7001))
        Assert.Equal(0, sql.ExecuteSqlWithReturn("stp_ldas_UpdateCheckEmailFlags 7001, 4"))
        Assert.Equal(4, Scalar("Etradein", "SELECT checkemail FROM trades WHERE transid = @p0", 7001))

        Dim appointment As Sql.StoredProcedureParameters() = {Param("@transid", SqlDbType.Int, 7001), Param("@dealercode", SqlDbType.VarChar, "D100"),
            Param("@createddate", SqlDbType.DateTime, New DateTime(2026, 12, 1, 9, 30, 15)), Param("@ApptDate", SqlDbType.SmallDateTime, New DateTime(2026, 12, 3, 14, 45, 0))}
        ' The caller's connection serves one statement after another.
        Using ccare As New SqlConnection(ConfigurationManager.AppSettings("ccare"))
            ' The connection is passed unopened, and calling twice on it inserts two rows.
            Assert.Equal(1L, sql.ExecuteSqlWithConnection("stp_CARE_addApptLead", ccare, appointment, CommandType.StoredProcedure))
            Assert.Equal(1L, sql.ExecuteSqlWithConnection("stp_CARE_addApptLead", ccare, appointment, CommandType.StoredProcedure))
        End Using
        Assert.Equal(2, Scalar("ccare", "SELECT COUNT(*) FROM apptleads WHERE transid = @p0 AND createddate = @p1", 7001, New DateTime(2026, 12, 1, 9, 30, 15)))
        Assert.Equal(New DateTime(2026, 12, 3, 14, 45, 0), Scalar("ccare", "SELECT apptdate FROM apptleads WHERE transid = @p0 AND createddate = @p1", 7001, New DateTime(2026, 12, 1, 9, 30, 15)))
        Assert.False(sql.IsError, sql.ErrorMessage)
    End Sub

    <Fact>
    Public Sub RefusedSqlSetsTheErrorStateAndReturnsMinusOneOrNothing()
        Dim sql As New Sql
        ' A failed query returns Nothing, sets IsError, puts the server's message in ErrorMessage,
        ' and sets RecordCount to -1.
        Assert.Null(sql.ReturnDataset("SELECT * FROM no_such_table"))
        Assert.True(sql.IsError)
        Assert.Contains("no_such_table", sql.ErrorMessage)
        Assert.Equal(-1L, sql.RecordCount)

        Assert.Equal(-1L, sql.ExecuteSql("UPDATE no_such_table SET a = 1"))
        ' A missing procedure also returns Nothing, with its name in the message.
        Assert.Null(sql.ReturnDatasetFromSP("stp_no_such_procedure", {Param("@transid", SqlDbType.Int, 1)}))
        Assert.Contains("stp_no_such_procedure", sql.ErrorMessage)

        ' A later call that succeeds clears the error state.
        Assert.NotNull(sql.ReturnDataset("SELECT 1 AS one"))
        ' The error state reflects only the most recent call.
        Assert.False(sql.IsError)
    End Sub

    <Fact>
    Public Sub TableHelpersReadAndChangeRows()
        Dim sql As New Sql
        ' The apostrophe in "O'Neil" is read back intact, so UpdateField copes with a quote inside
        ' the value.
        Assert.Equal(1L, sql.UpdateField("dealers", "dname", "O'Neil Motors", "dealercode = 'D100'"))
        Assert.Equal("O'Neil Motors", sql.GetField("dealers", "dname", "dealercode = 'D100'"))

        ' Field names and values are split on the given separator and matched in order; the "1"
        ' written to kickout reads back as "True".
        Assert.Equal(1L, sql.UpdateRecords("dealers", "dname|kickout", "Main Street|1", "dealercode = 'D100'", "|"))
        Assert.Equal("Main Street", sql.GetField("dealers", "dname", "dealercode = 'D100'"))
        Assert.Equal("True", sql.GetField("dealers", "kickout", "dealercode = 'D100'"))

        ' With the default separator, "dname,kickout" gives two fields but "Only one" gives one
        ' value, so nothing is updated and -1 is returned.
        Assert.Equal(-1L, sql.UpdateRecords("dealers", "dname,kickout", "Only one", "dealercode = 'D100'"))
        Assert.Equal("Fields and values do not match", sql.ErrorMessage)

        Assert.Equal(1L, sql.DeleteRecords("dealers", "dealercode = 'D100'"))
        ' Once the row is deleted, GetField returns Nothing and RecordCount is 0.
        Assert.Null(sql.GetField("dealers", "dname", "dealercode = 'D100'"))
        Assert.Equal(0L, sql.RecordCount)
    End Sub

    <Fact>
    Public Sub SqlServerIsAvailableOnLocalhost()
        ' This expects a SQL Server instance listening on localhost.
        Assert.True(New Sql().IsSqlServerAvailable("localhost"))
    End Sub
End Class

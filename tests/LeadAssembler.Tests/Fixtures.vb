Imports System.Configuration
Imports System.Data.SqlClient
Imports System.IO
Imports Xunit

' The tests share the stand-in databases and one event log folder, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: rows put into and read from the stand-in databases (stubs/start must have
''' run), and the event log entries that Mono's local event log writes as files.
''' </summary>
Module Fixtures
    ''' <summary>Where this process's event log entries land; set before the first entry is written.</summary>
    Public ReadOnly EventLogFolder As String = UseLocalEventLog()

    Private Function UseLocalEventLog() As String
        Dim folder As String = NewFolder()
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & folder)
        Return folder
    End Function

    Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "leadassembler-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>The text of every entry in one log of an event log folder.</summary>
    Function LogText(ByVal log As String, Optional ByVal folder As String = Nothing) As String
        Dim logFolder As String = Path.Combine(If(folder, EventLogFolder), log)
        If Not Directory.Exists(logFolder) Then Return ""
        Return String.Join(vbLf, Directory.GetFiles(logFolder, "*.log").Select(Function(f) File.ReadAllText(f)))
    End Function

    ''' <summary>Runs SQL on the stand-in database of a setting (Etradein or ccare), values as @p0, @p1, ...</summary>
    Function Exec(ByVal setting As String, ByVal sql As String, ParamArray values() As Object) As Integer
        Using command As SqlCommand = NewCommand(setting, sql, values)
            Return command.ExecuteNonQuery()
        End Using
    End Function

    Function Scalar(ByVal setting As String, ByVal sql As String, ParamArray values() As Object) As Object
        Using command As SqlCommand = NewCommand(setting, sql, values)
            Return command.ExecuteScalar()
        End Using
    End Function

    Private Function NewCommand(ByVal setting As String, ByVal sql As String, ByVal values() As Object) As SqlCommand
        Dim connection As New SqlConnection(ConfigurationManager.AppSettings(setting))
        connection.Open()
        Dim command As New SqlCommand(sql, connection)
        AddHandler command.Disposed, Sub() connection.Dispose()
        For i As Integer = 0 To values.Length - 1
            command.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return command
    End Function

    ''' <summary>Empties every table of the two databases.</summary>
    Sub ClearDatabases()
        For Each table As String In {"trades", "dealers", "delivery", "leademails", "leadrecipients", "appointments", "tradeequipment", "conditionreport", "zipcodes"}
            Exec("Etradein", "DELETE FROM " & table)
        Next
        Exec("ccare", "DELETE FROM apptleads")
    End Sub

    Sub AddDealer(ByVal dealercode As String, ByVal repository As Boolean)
        Exec("Etradein", "INSERT INTO dealers (dealercode, dname, RepositoryDealer) VALUES (@p0, @p1, @p2)", dealercode, "Dealer " & dealercode, repository)
    End Sub

    Sub AddDelivery(ByVal dealercode As String, ByVal formatId As Integer, ByVal address As String)
        Exec("Etradein", "INSERT INTO delivery (dealercode, formatID, fromAddr, emailSubject, deliveryAddress) VALUES (@p0, @p1, @p2, @p3, @p4)", dealercode, formatId, "leads@example.com", "New lead", address)
    End Sub

    ''' <summary>A lead of the dealer, created minutesAgo minutes ago, with a trade-in and a customer.</summary>
    Sub AddLead(ByVal transid As Integer, ByVal dealercode As String, ByVal checkemail As Integer, Optional ByVal minutesAgo As Integer = 0, Optional ByVal spanish As Boolean = False, Optional ByVal comments As String = "Call after five.")
        Exec("Etradein", "INSERT INTO trades (transid, dealercode, origdealercode, createddate, checkemail, hyperion, spanish, name, lastname, phone, phone1, email, zip, year, make, model, style, color, miles, newyear, newmake, newmodel, leadcomments, price, higherprice, pricerangeon) " &
             "VALUES (@p0, @p1, @p1, @p2, @p3, 'H1', @p4, 'Ana', 'Diaz', '5551234567', '5559876543', 'ana@example.com', '02134', '2015', 'Ford', 'Focus', 'SE', 'Blue', '61000', '2027', 'Ford', 'Escape', @p5, 9000, 10500, 1)",
             transid, dealercode, DateTime.Now.AddMinutes(-minutesAgo), checkemail, spanish, comments)
    End Sub
End Module

''' <summary>
''' Shared helpers for lead processing: one cleans an XML document string before it goes into SQL,
''' two build HTML table fragments from stored-procedure results, and others validate numeric text,
''' format phone numbers and look up a salesperson code. Public fields hold the "Etradein" app
''' setting, which is read once when the module initializes, plus a timer interval and a shared
''' Library.Xml instance. Each query helper creates its own Library.Sql and builds the call text
''' through SqlQuote. Query failures come back as an empty result, with a message in pcErrMsg where
''' the caller passed one. GetSpaces supplies the &amp;nbsp; padding used by the HTML builders.
''' </summary>
Module Utility
    Public pcADFURL As String
    Public ReadConnStr As String = System.Configuration.ConfigurationManager.AppSettings.Item("Etradein")
    Public iTimerSeconds As Integer = 90

    'This will be used as a library to any functions that need to be exposed as a web service
    Public xmlObjectLibrary As New Library.Xml

    'Quick function to strip out the time zone variables that stops the import of the XML into SQL accordingly.
    Public Function CleanADF(ByVal pstrADF As String, ByVal EvLog As System.Diagnostics.EventLog) As String
        ' An exception that escapes the inner handlers is caught by the empty Catch below, and the
        ' function then returns Nothing.
        Try
            Dim lnStart As Integer = 0
            Dim lnEnd As Integer = 0
            Dim lcStr As String
            Dim lcDateStr As String = ""
            lcStr = pstrADF
            ' Any existing declaration becomes a "<?adf" processing instruction, so the
            ' declaration added next is the only one. For example, '<?xml version="1.0"
            ' encoding="utf-16"?>' ends up as '<?adf version="1.0"?>' under the new '<?xml
            ' version="1.0"?>' line.
            lcStr = Replace(lcStr, "<?xml", "<?adf")
            lcStr = "<?xml version=""1.0""?>" & vbCrLf & lcStr
            lcStr = Replace(lcStr, " encoding=""utf-16""", "")
            lcStr = Replace(lcStr, " xmlns:xsd=""http://www.w3.org/2001/XMLSchema""", "")
            lcStr = Replace(lcStr, " xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance""", "")
            lcStr = Replace(lcStr, " xmlns=""http://www.miveren.com""", "")
            lcStr = Replace(lcStr, "_x007E_", "")

            ' The following is used to start from
            lnStart = InStr(1, lcStr, "<requestdate>", CompareMethod.Text) + 32
            Try
                ' The following is used to end from
                lnEnd = InStr(1, lcStr, "-04:00", CompareMethod.Text)
                ' Mid throws when lnEnd - lnStart is negative. That happens when "-04:00" is
                ' missing (lnEnd is 0) or appears before lnStart, and control then falls through
                ' to the "-05:00" attempt.
                lcDateStr = Mid(lcStr, lnStart, lnEnd - lnStart)
            Catch ex As Exception
                Try
                    ' The following is used to end from
                    lnEnd = InStr(1, lcStr, "-05:00", CompareMethod.Text)
                    lcDateStr = Mid(lcStr, lnStart, lnEnd - lnStart)
                Catch ex1 As Exception
                    ' Assigning the function name does not return. Execution continues to the
                    ' Replace below with lcDateStr still unchanged.
                    CleanADF = lcStr
                End Try
            End Try
            ' Removes every occurrence of the extracted text, not only the one after requestdate.
            ' The offset itself stays, because Mid stops just before lnEnd.
            lcStr = Replace(lcStr, lcDateStr, "")
            Return lcStr
        Catch ex As Exception
        End Try
    End Function

    'Quotes a value as a SQL string literal.
    Private Function SqlQuote(ByVal pcValue As String) As String
        ' Doubles embedded quotes, so O'Neil becomes 'O''Neil'. Every stored-procedure call in
        ' this module builds its argument text this way.
        SqlQuote = "'" & Replace(pcValue, "'", "''") & "'"
    End Function

    ' Next function is used to format blurb for the condition report - this should ultimately be done directly through the EA
    Public Function ProcessCondRep(ByVal str_Transid As String, ByRef pcErrMsg As String, Optional ByVal bol_SpanishLead As Boolean = False) As String
        Dim Lib_Sql As New Library.Sql
        Dim str_StrOut As String = ""
        Dim str_Area As String = ""
        Dim str_Area_old As String = ""
        Dim ds_ConReport As New DataSet
        Dim rowsCR As DataRow
        Try
            ProcessCondRep = ""
            ' The Spanish flag is passed as a literal 1 or 0 after the quoted transaction id.
            ds_ConReport = Lib_Sql.ReturnDataset("stp_ldas_ProcessCondRep " & SqlQuote(str_Transid) & ", " & IIf(bol_SpanishLead, "1", "0"), 120)

            For Each rowsCR In ds_ConReport.Tables(0).Rows
                str_Area = Trim(rowsCR("Area").ToString)
                ' A new table row opens only when Area differs from the previous row. Rows with
                ' the same area are therefore merged only when they arrive next to each other.
                ' Every part entry, the last one included, ends with a comma and one &nbsp;.
                If str_Area <> str_Area_old Then
                    If str_StrOut <> "" Then
                        str_StrOut = str_StrOut & "</font></TD></TR>"
                    End If
                    str_Area_old = str_Area
                    str_Area = Trim(rowsCR("Area").ToString)
                    str_StrOut = str_StrOut & "<TR><TD width=5%></td><TD width=10% valign=top align=left><font face=""Arial Narrow"" size=2><b>" & str_Area & "&nbsp;</b></font></TD>" & _
                                 "<TD><font face=""Arial Narrow"" size=2>"
                End If
                str_StrOut = str_StrOut & Trim(rowsCR("Part").ToString) & ":" & "<b>" & Trim(rowsCR("Description").ToString) & "</b>," & GetSpaces(1)
            Next
            ' With no rows the result stays empty.
            If str_StrOut <> "" Then str_StrOut = str_StrOut & "</font></TD></TR>"
            ProcessCondRep = str_StrOut
        Catch ex As Exception
            ' The result stays "" from the earlier assignment. pcErrMsg is written only here and
            ' is never cleared on success.
            pcErrMsg = "ProcessCondRep()  TransID:" & str_Transid & " " & ex.Message
        Finally
            ds_ConReport = Nothing
            Lib_Sql = Nothing
            rowsCR = Nothing
        End Try
    End Function

    Public Function ProcessEquip(ByVal str_Transid As String, ByRef pcErrMsg As String, ByVal bSpanishLead As Boolean, Optional ByVal pcDealerId As String = "", Optional ByVal pcYear As String = "", Optional ByVal pcGroup As String = "") As String
        Dim Lib_Sql As New Library.Sql
        Dim ds_equip As New DataSet
        Dim rowsE As DataRow
        pcErrMsg = ""
        Try
            ProcessEquip = ""
            ds_equip = Lib_Sql.ReturnDataset("stp_etradein_getTradeEquipment " & SqlQuote(str_Transid), 120)
            Dim pcReturn As String = ""
            For Each rowsE In ds_equip.Tables(0).Rows
                pcReturn = pcReturn & Trim(rowsE("name").ToString) & "," & GetSpaces(1)
            Next

            If Len(pcReturn) > 0 Then
                ' Trims the trailing separator, which is 7 characters long: ", &nbsp;" becomes "A,
                ' &nbsp;B" when applied to "A, &nbsp;B, &nbsp;".
                pcReturn = Left(pcReturn, Len(pcReturn) - Len("," & GetSpaces(1)))
            End If

            ' The options lookup runs only when both year and group are non-empty. It reuses
            ' ds_equip, replacing the equipment results.
            If pcYear <> "" And pcGroup <> "" Then
                ds_equip = Lib_Sql.ReturnDataset("sp_pe_GetOptions " & SqlQuote(pcYear) & "," & SqlQuote(pcGroup), 120)
                If ds_equip.Tables(0).Rows.Count > 0 Then
                    ' When options exist but no equipment was listed, the word None or Ninguna is
                    ' added, followed by five &nbsp; and the variance note.
                    If pcReturn = "" Then pcReturn = IIf(bSpanishLead, "Ninguna ", "None ")
                    pcReturn = pcReturn & GetSpaces(1) & GetSpaces(1) & GetSpaces(1) & GetSpaces(1) & GetSpaces(1) & _
                    IIf(bSpanishLead, "(Variación de las opciones estándares)", "(Variance from standard options)")
                End If
            End If

            ProcessEquip = pcReturn

        Catch ex As Exception
            pcErrMsg = "ProcessEquip()  TransID:" & str_Transid & " " & ex.Message
        Finally
            Lib_Sql = Nothing
            ds_equip = Nothing
        End Try
    End Function
    Public Function GetSpaces(ByVal lnSpaces As Integer) As String
        GetSpaces = ""
        ' Zero or a negative count returns an empty string; 2 gives "&nbsp;&nbsp;".
        For i = 1 To lnSpaces
            GetSpaces = GetSpaces & "&nbsp;"
        Next
    End Function
    Public Function ValidInputNumber( _
                                    ByVal pcNumber As String, _
                                    Optional ByVal pnFixedLen As Integer = 0, _
                                    Optional ByVal pbAllowDecimals As Boolean = False, _
                                    Optional ByVal pbAllowThousands As Boolean = False, _
                                    Optional ByVal pbAllowNegatives As Boolean = False _
                                    ) As Boolean
        Dim pcInput As String = Trim(pcNumber)
        Try
            ' IsNumeric accepts forms such as "1,000", "2.5", "-3" and "1e5", and the checks below
            ' then reject them by flag. "1,234.5" with thousands allowed but decimals not gives
            ' False. The fixed length counts the trimmed text including sign and separators, so
            ' "-123" has length 4.
            ValidInputNumber = IsNumeric(pcInput)
            If IsNumeric(pcInput) Then
                'Is it negative?
                If CDbl(pcInput) < 0 And pbAllowNegatives = False Then
                    ValidInputNumber = False
                End If
                'Is the length fixed ?
                If pnFixedLen > 0 Then
                    If Not Len(pcInput) = pnFixedLen Then
                        ValidInputNumber = False
                    End If
                End If
                'Is it in thousands?
                If InStr(pcInput, ",") > 0 Then
                    If Not pbAllowThousands Then
                        ValidInputNumber = False
                    End If
                End If
                'Is it a decimal?
                If InStr(pcInput, ".") > 0 Then
                    If Not pbAllowDecimals Then
                        ValidInputNumber = False
                    End If
                End If

                'Does it have "e" in it?
                If InStr(pcInput, "e") > 0 Or InStr(pcInput, "E") > 0 Then
                    ValidInputNumber = False
                End If
            End If
        Catch ex As Exception
            ' Any exception in the checks, such as a CDbl conversion error, yields False.
            ValidInputNumber = False
            Exit Function
        End Try
    End Function
    Public Function FormatPhone(ByVal ppPhone As String) As String
        Dim pcPhone As String = Trim(ppPhone)
        Dim pcReturn As String
        If pcPhone = "" Then
            ' Empty or all-blank input returns Nothing rather than an empty string.
            Exit Function
        End If
        If Len(pcPhone) > 6 Then
            ' No digits are stripped first. "5551234567" gives "(555) 123-4567", and "5551234"
            ' gives "(555) 123-4".
            pcReturn = "(" & Mid(pcPhone, 1, 3) & ") " & Mid(pcPhone, 4, 3) & "-" & Mid(pcPhone, 7, Len(pcPhone) - 7 + 1)
        Else
            pcReturn = pcPhone
        End If
        FormatPhone = pcReturn
    End Function

    ''' <summary>
    ''' No return type is declared, so the result is an Object. It holds the first row's
    ''' SalesPersonCode, or "" when there are no rows or the query fails.
    ''' </summary>
    Public Function fnc_GetShowRoomID(ByVal strTransid As String)
        Dim Lib_Sql As New Library.Sql
        Dim ds_sales As New DataSet
        Try
            fnc_GetShowRoomID = ""
            ds_sales = Lib_Sql.ReturnDataset("stp_ldas_GetShowRoomID " & SqlQuote(strTransid), 120)
            If ds_sales.Tables(0).Rows.Count > 0 Then
                fnc_GetShowRoomID = ds_sales.Tables(0).Rows(0).Item("SalesPersonCode").ToString
            End If
        Catch ex As Exception
            fnc_GetShowRoomID = ""
        Finally
            ds_sales = Nothing
            Lib_Sql = Nothing
        End Try
    End Function
End Module

' Runs as a Windows service that periodically picks up pending lead transactions from SQL Server
' and prepares them for delivery. A System.Timers timer drives each pass: the Elapsed handler
' disables the timer, reloads the interval and connection string through SetServiceParams, runs
' sub_ProcessLeads, and re-enables the timer unless OnStop or OnPause set blnHalted in the
' meantime. sub_ProcessLeads either flags a transaction for a later process or, for repository
' dealers, builds one lead per delivery format. It stores each lead with fnc_SaveLeadContent and
' its recipients with fnc_SaveLeadEmailAddrs, and may first append a Spanish-preference comment
' through AddLeadCommentForSpanishLead. fnc_GenerateTextLead and fnc_LeadGenerator build
' plain-text and ADF XML lead bodies for a given transaction, and results and failures are written
' to the LeadAssembler event log.
Imports System
Imports System.ServiceProcess
Imports System.Data
Imports System.Data.SqlClient
Imports System.Configuration
Imports LeadAssembler.Library
Imports System.Timers
Imports System.Xml

''' <summary>
''' The service object itself; the timer, the event log and the blnHalted flag are shared between
''' the service control callbacks and the timer-driven passes.
''' </summary>
Public Class LeadAssembler
	Inherits System.ServiceProcess.ServiceBase
	''' <summary>
	''' Holds the most recent return value of stp_CARE_addApptLead from
	''' fnc_CheckForCCareApptUpdates, where -2 is treated as a failure.
	''' </summary>
	Public intRes As Integer = 0

	Dim obj_Sql As New Sql
	' Set while the service is stopped or paused, so a pass that is running then leaves the timer off.
	Dim blnHalted As Boolean = False

	''' <summary>
	''' Builds the designer components, then writes a start audit entry through Library.EventLog and
	''' sets the source of EvLog; an exception here is caught and reported as a failed start rather
	''' than ending construction.
	''' </summary>
	Public Sub New()
		MyBase.New()

		Try
			' This call is required by the Windows.Forms Component Designer.
			InitializeComponent()

			Dim objEvent As New Library.EventLog
			objEvent.WriteEventLog("Application", "LeadAssembler Service Started()", EventLogEntryType.SuccessAudit)

			EvLog.Source = "LeadAssembler"

			' Add any initialization after the InitializeComponent() call

		Catch ex As Exception
			EvLog.WriteEntry("Could not start service", EventLogEntryType.Error)
		End Try
	End Sub

	''' <summary>
	''' Releases the designer container only on explicit disposal; the base class disposal runs in
	''' both cases.
	''' </summary>
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub


	' The main entry point for the process
	<MTAThread()> _
	Shared Sub Main()
		Dim ServicesToRun() As System.ServiceProcess.ServiceBase
		' Registers a single LeadAssembler instance with the Service Control Manager;
		' ServiceBase.Run blocks until the service stops.
		ServicesToRun = New System.ServiceProcess.ServiceBase() {New LeadAssembler}
		System.ServiceProcess.ServiceBase.Run(ServicesToRun)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Drives the processing passes; its Interval is set in milliseconds by SetServiceParams, it is
	''' started in OnStart and OnContinue, and it is re-enabled after each pass.
	''' </summary>
	Friend WithEvents TmrTimer As System.Timers.Timer
	''' <summary>
	''' Writes to the custom LeadAssembler log under the LeadAssembler source, as set in
	''' InitializeComponent.
	''' </summary>
	Public WithEvents EvLog As System.Diagnostics.EventLog

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.EvLog = New System.Diagnostics.EventLog
		Me.TmrTimer = New System.Timers.Timer
		CType(Me.EvLog, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TmrTimer, System.ComponentModel.ISupportInitialize).BeginInit()
		'
		'EvLog
		'
		Me.EvLog.Log = "LeadAssembler"
		Me.EvLog.EnableRaisingEvents = True
		Me.EvLog.Source = "LeadAssembler"
		'
		'LeadAssembler
		'
		Me.AutoLog = False
		Me.CanPauseAndContinue = True
		Me.ServiceName = "LeadAssembler"
		CType(Me.EvLog, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TmrTimer, System.ComponentModel.ISupportInitialize).EndInit()

	End Sub


	Protected Overrides Sub OnStart(ByVal args() As String)
		' Waits ten seconds before reading settings and starting the timer; the start request
		' stays pending during this wait.
		System.Threading.Thread.Sleep(10000)
		Try
			' If reading the settings throws, the timer is never started and only the event log
			' entry shows why.
			SetServiceParams()
			TmrTimer.Start()
			EvLog.WriteEntry("Service Started")
		Catch te As TypeInitializationException
			EventLog.WriteEntry("LeadsAssembler OnStart(): Init-Exception", te.Message, EventLogEntryType.Error)
		Catch ex As Exception
			EventLog.WriteEntry("LeadsAssembler OnStart(): ", ex.Message, EventLogEntryType.Error)
		End Try
	End Sub


	''' <summary>
	''' Only prevents further passes; a pass already in progress runs to completion and then sees
	''' blnHalted.
	''' </summary>
	Protected Overrides Sub OnStop()
		EvLog.WriteEntry(Me.ServiceName & " Service Stopped")
		blnHalted = True
		TmrTimer.Stop()

	End Sub
	Protected Overrides Sub OnContinue()
		' Settings are read again before the timer restarts, so a changed interval applies from
		' the first wait after resuming.
		SetServiceParams()
		blnHalted = False
		TmrTimer.Start()
		EvLog.WriteEntry(Me.ServiceName & " Service Resumes")
	End Sub
	Protected Overrides Sub OnPause()
		blnHalted = True
		TmrTimer.Stop()
		EvLog.WriteEntry(Me.ServiceName & " Service Pauses")
	End Sub
	Private Sub TmrTimer_Elapsed(ByVal sender As Object, ByVal e As ElapsedEventArgs) Handles TmrTimer.Elapsed
		' Disabling the timer while a pass runs keeps Elapsed events from overlapping.
		' sub_ProcessLeads catches its own errors, so the timer is re-enabled after every pass
		' unless the service was stopped or paused meanwhile.
		TmrTimer.Enabled = False
		' The interval is changed while the timer is disabled, so a new value takes effect on the
		' wait that starts when the timer is re-enabled below.
		SetServiceParams()
		sub_ProcessLeads()
		If Not blnHalted Then TmrTimer.Enabled = True
	End Sub

	''' <summary>
	''' Runs one processing pass over the transactions returned by stp_ldas_FindRecsForLeads,
	''' branching on the checkemail value of each row. Transaction ids are collected into
	''' strSavedLeads and strSavedFlags, separated by carriage returns, so that each kind is written
	''' as a single event log entry at the end. An exception anywhere ends the pass and is logged
	''' with the transaction id being handled.
	''' </summary>
	Public Sub sub_ProcessLeads()
		Dim obj_MySql As New Library.Sql
		Dim arParams(0) As Sql.StoredProcedureParameters
		Dim arParams1(0) As Sql.StoredProcedureParameters
		Dim oDs As New DataSet
		Dim oDsFormat As New DataSet
		Dim oDsByDealer As New DataSet
		Dim oRow As DataRow
		Dim oRowFormat As DataRow
		Dim oRowByDealer As DataRow
		Dim dtCreateddate As DateTime
		Dim strDealer As String = ""
		Dim strOrigDealer As String = ""
		Dim strTransid As String = ""
		' Minutes a lead with checkemail 1 waits after its creation before it is moved on; this is
		' read once per pass.
		Dim nMaxtoCheckEmail As Integer = CInt(ConfigurationManager.AppSettings("MaxMinforEmailCheck"))
		Dim NewRepositoryDealer As Boolean = False
		Dim strCheckEmail As String = ""
		Dim strHyperion As String = ""
		Dim strSendTo As String = ""
		Dim strFromAddr As String = ""
		Dim strSubject As String = ""
		Dim strLeadContent As String = ""
		Dim intEmailid As Integer = 0
		Dim intLeadType As Integer = 0
		Dim strResult As String = ""
		Dim strSavedLeads As String = ""
		Dim strSavedFlags As String = ""
		Dim blnError As Boolean = False
		Dim shortResult As Short = 0
		Dim shortSqlResult As Short
		Dim intFormatID As Short = 0
		Dim blnKickOut As Boolean = False
		' A single LeadManager instance serves every format in the pass and is disposed in
		' Finally.
		Dim oLeadManager As New LeadManager.LeadManager

		Try
			' The columns read below must exist in this result; a missing column or a failed
			' conversion throws and ends the whole pass.
			oDs = obj_MySql.ReturnDataset("stp_ldas_FindRecsForLeads 5", 120)
			strSavedLeads = ""
			strSavedFlags = ""
			For Each oRow In oDs.Tables(0).Rows
				strResult = ""
				strDealer = oRow("dealercode").ToString.Trim
				strOrigDealer = oRow("origdealercode").ToString.Trim
				strTransid = oRow("Transid").ToString.Trim
				dtCreateddate = oRow("createddate")
				strCheckEmail = oRow("checkemail").ToString.Trim
				NewRepositoryDealer = oRow("RepositoryDealer")
				strHyperion = oRow("hyperion").ToString.Trim

				'1. if checkemail = 1 and minutes have passed, mark the lead to be 'repositoried'
				If strCheckEmail = 1 And DateAdd(DateInterval.Minute, nMaxtoCheckEmail, dtCreateddate) < Now Then
					' checkemail is a string compared with numbers, so VB converts it numerically.
					' For example, with MaxMinforEmailCheck set to 15 and a lead created 20
					' minutes ago, creation time plus 15 minutes is already past, so the lead gets
					' flag 4. A younger lead matches neither branch and is seen again on a later
					' pass.
					shortSqlResult = obj_MySql.ExecuteSql("stp_ldas_UpdateCheckEmailFlags " & strTransid & ", 4 ", Nothing, CommandType.Text, 120)
				ElseIf strCheckEmail = 2 Or strCheckEmail = 4 Or strCheckEmail = 9 Then
					'check for apptupdates
					If fnc_CheckForCCareApptUpdates(strDealer, strTransid) Then GoTo Done
					' Reached only when fnc_CheckForCCareApptUpdates returned False; a True result
					' makes the GoTo above skip this row and all later rows, leaving them for a
					' later pass. Non-repository dealers only get flag 1 here and are listed in
					' the 'LeadSent' log entry.
					If Not NewRepositoryDealer Then
						shortSqlResult = obj_MySql.ExecuteSql("stp_ldas_UpdateLeadFlags " & strTransid & ", 1 ", Nothing, CommandType.Text, 120)
						strSavedFlags &= strTransid & vbCr
					Else ' New Repository program
						' One lead is built for each row of the delivery configuration, and each
						' row supplies a format id, sender, subject and kickout flag.
						ReDim arParams1(0)
						arParams1(0).spName = "@transid"
						arParams1(0).spType = SqlDbType.Int
						arParams1(0).spValue = strTransid
						oDsFormat = obj_MySql.ReturnDatasetFromSP("stp_ldas_getDeliveryConfigFormat", arParams1, 120)
						For Each oRowFormat In oDsFormat.Tables(0).Rows
							intFormatID = CType(oRowFormat("formatID"), System.Int16)
							strFromAddr = CType(oRowFormat("fromAddr"), String)
							strSubject = CType(oRowFormat("emailSubject"), String)
							blnKickOut = CType(oRowFormat("kickout"), Boolean)
							' Format IDs not listed get lead type 0.
							Select Case intFormatID
								Case 4
									shortResult = 1
								Case 2, 5, 8, 12
									shortResult = 2
								Case Else
									shortResult = 0
							End Select
							'generate the content for tblLeadEmails
							strLeadContent = oLeadManager.GetADFLead(CType(strTransid, Long), blnKickOut, intFormatID, 1)
							' Formats 4 and 5 are the two layouts AddLeadCommentForSpanishLead can
							' search; it returns the content unchanged when the lead is not
							' Spanish or the markers are missing.
							If intFormatID = 4 Or intFormatID = 5 Then strLeadContent = AddLeadCommentForSpanishLead(strLeadContent, strTransid, intFormatID)
							' fnc_SaveLeadContent returns the new email id, or 0 when the save
							' failed or threw, which sends this format to the else branch below.
							intEmailid = fnc_SaveLeadContent(strTransid, strDealer, strFromAddr, strLeadContent, strSubject, shortResult)
							If intEmailid > 0 Then
								' The parameter array is rebuilt with two entries for the
								' recipient lookup by transaction and format.
								ReDim arParams1(1)
								arParams1(0).spName = "@transid"
								arParams1(0).spType = SqlDbType.Int
								arParams1(0).spValue = strTransid
								arParams1(1).spName = "@formatID"
								arParams1(1).spType = SqlDbType.TinyInt
								arParams1(1).spValue = intFormatID
								oDsByDealer = obj_MySql.ReturnDatasetFromSP("stp_ldas_getDeliveryByFormatByDealer", arParams1, 120)
								' arParams is filled once here, and only its value is set inside
								' the recipient loop.
								arParams(0).spName = "@transid"
								arParams(0).spType = SqlDbType.Int
								For Each oRowByDealer In oDsByDealer.Tables(0).Rows
									blnError = False
									strSendTo = CType(oRowByDealer("deliveryAddress"), String)
									' Despite its name, blnError is True when the recipient row
									' was saved, and that success is what triggers
									' stp_ldas_UpdateLeadSavedFlag.
									blnError = fnc_SaveLeadEmailAddrs(intEmailid, strSendTo)
									If blnError Then
										arParams(0).spValue = strTransid
										obj_MySql.ExecuteSql("stp_ldas_UpdateLeadSavedFlag", arParams, CommandType.Text, 120)
									End If
								Next
							Else
								' Logged when the content could not be saved; recipients are not
								' looked up for this format and blnError is cleared.
								EvLog.WriteEntry("Error inserting in Gammadyne tables transid:" & strTransid & " - possibly XML too long", EventLogEntryType.Error)
								blnError = False
							End If

						Next
						' blnError holds the outcome of the last recipient save of the last format
						' handled, or False after a failed content save, so the transaction is
						' listed as saved only on that outcome; a format with no recipients leaves
						' the previous value.
						If blnError Then
							strSavedLeads &= strTransid & vbCr
						End If
					End If
				End If
			Next
' Target of the GoTo; the summary entries below are written whether the loop finished or was cut
' short.
Done:

			If strSavedLeads <> "" Then EvLog.WriteEntry("Transactions assembled and saved: " & strSavedLeads, EventLogEntryType.Information)
			If strSavedFlags <> "" Then EvLog.WriteEntry("Transactions marked as 'LeadSent' for next process: " & strSavedFlags, EventLogEntryType.Information)
		Catch exErr As Exception
			EvLog.WriteEntry("LeadAssembler Error: Transid " & strTransid & " " & exErr.Message, EventLogEntryType.Error)
		Finally
			' Only the LeadManager is disposed; the other references are just cleared.
			obj_MySql = Nothing
			oRow = Nothing
			oDs = Nothing
			oLeadManager.Dispose()
		End Try
	End Sub

	''' <summary>
	''' Reads TimeFrequency in seconds and converts it to milliseconds, so 30 gives an interval of
	''' 30000. A configured 90 is replaced by 5, giving 5000 ms, and the fallback in Catch is 30
	''' seconds.
	''' </summary>
	Public Sub SetServiceParams(Optional ByVal IsDemo As Boolean = False)
		Dim intTimer As Integer = CType(ConfigurationManager.AppSettings("TimeFrequency").ToString, Integer)

		Try
			If intTimer = 90 Then
				intTimer = 5
			End If
		Catch ex As Exception
			intTimer = 30
			EvLog.WriteEntry("Error setting timer frequency. Frequency has been set to " & intTimer.ToString.Trim & " sec.", EventLogEntryType.Warning)
		End Try

		TmrTimer.Interval = intTimer * 1000
		' Stored on Utility each time settings are applied, that is at start, on resume and before
		' each pass.
		Utility.ReadConnStr = ConfigurationManager.AppSettings("Galvozo").ToString.Trim
	End Sub

	''' <summary>
	''' Returns the ADF XML for a transaction using format 1 and the given kickout flag, or logs the
	''' error and returns an empty string when generation fails.
	''' </summary>
	Function fnc_LeadGenerator(ByVal strTransid As String, ByVal bolNPL As Boolean) As String
		'returns XML string of an ADF lead
		Dim oLeadManager As New LeadManager.LeadManager
		Try
			fnc_LeadGenerator = ""
			fnc_LeadGenerator = oLeadManager.GetADFLead(CType(strTransid, Long), bolNPL, 1, 1)
		Catch exErr As Exception
			EvLog.WriteEntry("fnc_LeadGenerator() Transid: " & strTransid & " " & exErr.Message, EventLogEntryType.Error)
			fnc_LeadGenerator = ""
		End Try
	End Function

	''' <summary>
	''' Builds a plain-text lead from the trade record, equipment, condition report, appointment and
	''' showroom data of one transaction. The result is assigned only after every section is
	''' appended, so any exception leaves the empty string set at the start and is logged with the
	''' transaction id.
	''' </summary>
	Function fnc_GenerateTextLead(ByVal str_DealerID As String, ByVal str_Transid As String) As String
		Dim obj_MySql As New Library.Sql
		Dim oDs, oDsTemp, oDsEquip As New DataSet
		Dim obj_Row As DataRow
		Dim str_LastError As String = ""
		Dim str_NewMileage As String = ""
		Dim str_Mileage As String = ""
		Dim str_Year As String = ""
		Dim str_New_Year As String = ""
		Dim bool_IsSpanishLead As Boolean = False
		Dim str_DealerName As String = ""
		Dim str_EquipReport As String = ""
		Dim str_Expires As String = ""
		Dim str_DriveType As String = ""
		Dim str_Openings As String = ""
		Dim str_Closings As String = ""
		Dim str_RecreationDay As String = ""
		Dim str_RecreationDayClosings As String = ""
		Dim str_Model As String = ""
		Dim str_Make As String = ""
		Dim str_Style As String = ""
		Dim str_Condition As String = ""
		Dim str_Series As String = ""
		Dim str_MaintHistory As String = ""
		Dim str_WarrCoverage As String = ""
		Dim str_Availability = ""
		Dim str_City As String = ""
		Dim str_State As String = ""
		Dim str_New_Style As String = ""
		Dim strNewVehicleInfo As String = ""
		Dim HowManyDays As Integer = 30
		Dim str_EquipType As String = ""
		Dim str_ArrearsReport As String = ""
		Dim str_Leadcomments As String = ""
		Dim str_TransType As String = ""
		Dim str_TradeType As String = ""
		Dim Hyperion As String = ""

		Try
			fnc_GenerateTextLead = ""

			Dim str_CertificationID As String = ""
			Dim str_DealCreated As String = ""
			Dim str_ExpDate As String = ""
			Dim str_MfgOptions As String = ""
			Dim str_OptionList As String = ""
			Dim str_OptionList1 As String = ""
			Dim str_VehicleOptions As String = ""
			Dim str_ZipCode As String = ""
			Dim str_Region As String = ""
			Dim str_EngineType As String = ""
			Dim str_EngineBlock As String = ""
			Dim str_Price As String = ""
			Dim str_PriceRangeOn As String = ""
			Dim str_PriceRange As String = ""
			Dim str_Postal As String = ""
			Dim str_Firstname As String = ""
			Dim str_Lastname As String = ""
			Dim str_Address1 As String = ""
			Dim str_Address2 As String = ""
			Dim str_WorkPhone As String = ""
			Dim str_HomePhone As String = ""

			Dim str_NewMake As String = ""
			Dim str_NewModel As String = ""
			Dim str_NewColor As String = ""
			Dim str_Color As String = ""
			Dim str_Vin As String = ""
			Dim str_Email As String = ""
			Dim str_KickOutCode As String = ""
			Dim str_FuelType As String = ""

			Dim strLead As String = ""
			Dim str_VendorSource As String = ""

			Dim str_TransactionID As String = ""

			Dim bool_TranCut As Boolean = False
			Dim str_Miles As String = ""
			Dim arParams(0) As Sql.StoredProcedureParameters
			Dim oDsPref As New DataSet
			Dim strSalesPerson As String = ""
			Dim strLeadSource As String = ""

			oDs = obj_MySql.ReturnDataset("stp_ldas_GetTradeRecord " & str_Transid, 120)
			' When the procedure returns several rows, each one overwrites the fields, so the last
			' row's values are used; with no rows the fields stay empty.
			For Each obj_Row In oDs.Tables(0).Rows
				bool_IsSpanishLead = CType(obj_Row("spanish"), Boolean)
				str_TransactionID = str_Transid

				str_KickOutCode = Trim(obj_Row("kickout2").ToString)

				str_TransactionID = Trim(obj_Row("transid").ToString)
				str_Firstname = Trim(obj_Row("name").ToString)
				str_Lastname = Trim(obj_Row("lastname").ToString)
				str_WorkPhone = Utility.FormatPhone(Trim(obj_Row("phone").ToString))
				str_HomePhone = Utility.FormatPhone(Trim(obj_Row("phone1").ToString))
				str_Email = Trim(obj_Row("email").ToString)

				str_New_Year = Trim(obj_Row("newyear").ToString)
				str_NewMake = Trim(obj_Row("newmake").ToString)
				str_NewModel = Trim(obj_Row("newmodel").ToString)
				str_New_Style = Trim(obj_Row("newstyle").ToString)
				str_NewColor = Trim(obj_Row("newcolor").ToString)
				str_VendorSource = Trim(obj_Row("vendorsource").ToString)

				str_TradeType = obj_Row("cartype").ToString.Trim

				str_Vin = Trim(obj_Row("vin").ToString)

				'Trade Info ================================================
				str_Year = Trim(obj_Row("year").ToString)
				str_Make = Trim(obj_Row("make").ToString)

				str_Model = Trim(obj_Row("model").ToString)
				str_Style = Trim(obj_Row("style").ToString)
				str_Color = Trim(obj_Row("color").ToString)
				str_Mileage = Trim(obj_Row("miles").ToString)

				str_ZipCode = Trim(obj_Row("zip").ToString)

				'======================================
				str_EngineBlock = Trim(obj_Row("engine").ToString)
				str_Series = obj_Row("series").ToString.Trim


				str_DealerName = Replace(obj_Row("dname").ToString.Trim, "'", "`")
				Hyperion = obj_Row("hyperion").ToString.Trim

				str_Leadcomments = obj_Row("leadcomments").ToString.Trim
				' For Spanish leads the stored comments are replaced entirely by the PreferSpanish
				' setting.
				If bool_IsSpanishLead Then
					str_Leadcomments = ConfigurationManager.AppSettings("PreferSpanish")
				End If
				' The price is parsed as a Double and shown with a dollar sign, thousands
				' separators and no decimals, so 12345.6 becomes $12,346.
				str_Price = Format(CType(Trim(obj_Row("price").ToString), Double), "$###,##0")
				str_PriceRangeOn = obj_Row("pricerangeon").ToString.Trim
				' The pricerangeon text is converted to Boolean here; when it is true, the range
				' reads Estimated Value followed by the low and high prices in the same format.
				If str_PriceRangeOn Then
					str_PriceRange = "Estimated Value" & Format(CType(Trim(obj_Row("price").ToString), Double), "$###,##0") & " - " & Format(CType(Trim(obj_Row("higherprice").ToString), Double), "$###,##0")
				Else
					str_PriceRange = ""
				End If

				' If either helper leaves str_LastError non-empty, the throw below abandons the
				' whole text lead.
				str_EquipReport = Utility.ProcessEquip(str_TransactionID, str_LastError, bool_IsSpanishLead, "", "", "")
				str_Condition = Utility.ProcessCondRep(str_TransactionID, str_LastError, False)

				If str_LastError <> "" Then
					Throw New System.Exception(str_LastError)
				End If

				str_CertificationID = Trim(obj_Row("certifno").ToString)
				' A creation date of 1/1/1900 is treated as no date and shown as N/A; other dates
				' appear as the full month name, a two-digit day and a four-digit year, and
				' expires follows the same rule.
				If CDate(obj_Row("createddate").ToString) = #1/1/1900# Then
					str_DealCreated = "N/A"
				Else
					str_DealCreated = Trim(Format(CType(obj_Row("createddate").ToString, DateTime), "MMMM dd, yyyy"))
				End If

				If CDate(obj_Row("expires").ToString) = #1/1/1900# Then
					str_Expires = "N/A"
				Else
					str_Expires = Trim(Format(CType(obj_Row("expires").ToString, DateTime), "MMMM dd, yyyy"))
				End If

			Next

			str_Region = "N/A"
			str_EngineType = ""
			str_DriveType = ""
			str_State = ""
			str_MfgOptions = ""
			Dim str_TransmissionType As String = ""

			oDs = obj_MySql.ReturnDataset("stp_msgr_GetTradeEquipment " & str_Transid, 120)
			' Equipment rows are sorted by type: ENG, TRAN and DRIV keep the last name seen, EQUIP
			' names are joined with ' - ', and other types are ignored.
			For Each obj_Row In oDs.Tables(0).Rows
				str_EquipType = Trim(obj_Row("type").ToString)
				If str_EquipType = "ENG" Then
					str_EngineType = Trim(obj_Row("name").ToString)
				ElseIf str_EquipType = "TRAN" Then
					str_TransmissionType = Trim(obj_Row("name").ToString)
				ElseIf str_EquipType = "DRIV" Then
					str_DriveType = Trim(obj_Row("name").ToString)
				ElseIf str_EquipType = "EQUIP" Then
					str_MfgOptions = str_MfgOptions & Trim(obj_Row("name").ToString) & " - "
				End If
			Next
			' Removes the trailing separator: 'AC - Sunroof - ' trims to 'AC - Sunroof -', loses
			' the final dash, and trims again to 'AC - Sunroof'.
			str_MfgOptions = Trim(str_MfgOptions)

			If Right(str_MfgOptions, 1) = "-" Then
				str_MfgOptions = Left(str_MfgOptions, Len(str_MfgOptions) - 1)
			End If
			str_MfgOptions = Trim(str_MfgOptions)

			str_FuelType = ""

			' Dealer ids starting with 11131 get an extra header block with dealer and customer
			' details and a city and state looked up from the zip code.
			If Left(str_DealerID, 5) = "11131" Then
				Dim str_City1 As String = ""
				Dim str_State2 As String = ""
				' Single quotes in the zip are doubled because the value is placed inside a quoted
				' literal in the command text.
				oDs = obj_MySql.ReturnDataset("stp_ldas_GetCityStateFromZipCode'" & Replace(str_ZipCode, "'", "''") & "'", 120)
				For Each obj_Row In oDs.Tables(0).Rows
					str_City1 = Trim(CType(obj_Row("city"), String))
					str_State2 = Trim(CType(obj_Row("state"), String))
				Next

				strLead = strLead & "Attention: INTERNET SALES MANAGER" & vbCrLf & vbCrLf
				strLead = strLead & "Dealership Code: " & str_DealerID & vbCrLf & vbCrLf

				strLead = strLead & "Dealership Name: " & str_DealerName & vbCrLf & vbCrLf
				strLead = strLead & "RESPONSE TO CUSTOMER WITHIN 24 HOURS IS REQUIRED" & vbCrLf & vbCrLf
				strLead = strLead & "Type of Melvirix E-Lead: " & "galvoZo" & vbCrLf & vbCrLf

				strLead = strLead & "Customer Name: " & str_Firstname & " " & str_Lastname & vbCrLf & vbCrLf

				strLead = strLead & "Date Customer Sent Inquiry: " & str_DealCreated & vbCrLf & vbCrLf
				strLead = strLead & "E-mail Address: " & str_Email & vbCrLf & vbCrLf
				strLead = strLead & "PREFERRED Method of Contact: e-mail" & vbCrLf & vbCrLf

				strLead = strLead & "Phone: " & str_WorkPhone & vbCrLf & vbCrLf

				strLead = strLead & "Customer Postal Address: " & str_City1 & ", " & str_State2 & ", " & str_ZipCode & vbCrLf & vbCrLf
			End If

			' The common body follows for every dealer: the customer, trade vehicle, condition
			' report, comments, appointment and new vehicle sections.
			strLead = strLead & "Transaction ID: " & str_TransactionID & vbCrLf & vbCrLf
			strLead = strLead & "** Customer Information ** " & vbCrLf
			strLead = strLead & "First Name: " & str_Firstname & vbCrLf
			strLead = strLead & "Last Name: " & str_Lastname & vbCrLf
			strLead = strLead & "Evening Phone: " & str_HomePhone & vbCrLf
			strLead = strLead & "Day Phone: " & str_WorkPhone & vbCrLf
			strLead = strLead & "E-Mail: " & str_Email & vbCrLf
			strLead = strLead & "Zip Code:" & str_ZipCode & vbCrLf & vbCrLf

			strLead = strLead & "** Taldevel Information **" & vbCrLf
			strLead = strLead & "Year: " & str_Year & vbCrLf
			strLead = strLead & "Make: " & str_Make & vbCrLf
			strLead = strLead & "Model: " & str_Model & vbCrLf
			strLead = strLead & "Series: " & str_Series & vbCrLf
			strLead = strLead & "BodyStyle: " & str_Style & vbCrLf
			strLead = strLead & "Engine: " & str_EngineBlock & vbCrLf
			strLead = strLead & "Transmission: " & str_TransmissionType & vbCrLf
			strLead = strLead & "Color: " & str_Color & vbCrLf
			strLead = strLead & "Mileage: " & str_Mileage & vbCrLf
			strLead = strLead & "Equipment: " & str_MfgOptions & vbCrLf
			strLead = strLead & "Condition Report: " & vbCrLf

			'    Condition Report: List each area of the car. ========================================================================
			oDs = New DataSet
			oDs = obj_MySql.ReturnDataset("stp_ldas_GetConditionReport " & str_Transid, 120)
			For Each obj_Row In oDs.Tables(0).Rows
				' Each condition row becomes one line indented three spaces, in the form Area:
				' Part - Description.
				strLead = strLead & "   " & Trim(obj_Row("Area").ToString) & ": " & Trim(obj_Row("Part").ToString) & " - " & Trim(obj_Row("Description").ToString) & vbCrLf
			Next

			strLead = strLead & "Expires: " & str_Expires & vbCrLf & vbCrLf

			' Kickout code 2 replaces the price range with a fixed inspection notice; that branch
			' adds no line break, but the appointment text and the break below follow either way.
			If str_KickOutCode = "2" Then
				strLead = strLead & "Comments: " & "Did not price. Vehicle requires dealer inspection.  " & str_Leadcomments
			Else
				strLead = strLead & "Comments: " & str_PriceRange & "  " & str_Leadcomments & vbCrLf
			End If

			'Add Appointment Info
			Try
				' Appointment lookup failures are swallowed, so the lead is still produced without
				' the appointment sentence; only the first row's selecteddate is used.
				Dim oDsAppointment As DataSet = obj_MySql.ReturnDataset("stp_galvozo_getAppointmentInfo " & str_Transid, 120)
				If oDsAppointment.Tables(0).Rows.Count > 0 Then
					Dim str_Appointment As String = Format(CDate(oDsAppointment.Tables(0).Rows(0)("selecteddate").ToString), "dddd, MMM dd, yyyy  hh:mm tt")
					strLead = strLead & "  [Appointment]: " & "IMPORTANT, This customer has requested an appointment at the dealership on " & str_Appointment & ". Please contact them ASAP to confirm "
				End If

			Catch ex As Exception
			End Try
			strLead = strLead & vbCrLf & vbCrLf

			strLead = strLead & "** New Vehicle Information **" & vbCrLf
			strLead = strLead & "New Year: " & str_New_Year & vbCrLf
			strLead = strLead & "New Make: " & str_NewMake & vbCrLf
			strLead = strLead & "New Model: " & str_NewModel & vbCrLf
			strLead = strLead & "New Style: " & str_New_Style & vbCrLf

			strLead = strLead & "New Color: " & str_NewColor & vbCrLf

			' An empty vendor source is shown as "Landenex".
			strLeadSource = IIf(str_VendorSource = "", "Landenex", str_VendorSource)
			strLead = strLead & "Source: " & strLeadSource & vbCrLf
			' A sales person line is added only when Utility.fnc_GetShowRoomID returns a non-empty
			' id.
			Dim strShowroomID As String = Utility.fnc_GetShowRoomID(str_Transid)
			If strShowroomID <> "" Then
				strLead = strLead & vbCrLf & "Sales Person ID: " & strShowroomID & vbCrLf
			End If
			fnc_GenerateTextLead = strLead
		Catch ex As Exception
			EvLog.WriteEntry("fnc_GenerateTextLead() Transid " & str_Transid & " " & ex.Message, EventLogEntryType.Error)
		Finally
			obj_MySql = Nothing
			oDs = Nothing
			oDsTemp = Nothing
			oDsEquip = Nothing
		End Try
	End Function

	''' <summary>
	''' Returns True only when the first row's InvalidStatus is non-zero, which makes
	''' sub_ProcessLeads stop its loop. With no rows it returns False. Otherwise it sends the first
	''' row to stp_CARE_addApptLead and returns False, so the caller goes on with the lead; any
	''' failure is logged and also yields False.
	''' </summary>
	Function fnc_CheckForCCareApptUpdates(ByVal str_Dealerid As String, ByVal str_Transid As String) As Boolean
		Dim objSql As New Library.Sql
		Dim oDs, oDsCutoff As New DataSet
		Dim o_Row As DataRow
		Dim oParams(0) As Sql.StoredProcedureParameters
		Try
			oDs = objSql.ReturnDataset("stp_ldas_CheckforAppointmentUpdates " & str_Transid, 120)
			If oDs.Tables(0).Rows.Count = 0 Then
				Return False
			ElseIf oDs.Tables(0).Rows(0)("InvalidStatus") <> 0 Then
				Return True
			Else
				For Each o_Row In oDs.Tables(0).Rows
					ReDim oParams(3)
					oParams(0).spName = "@transid"
					oParams(0).spType = SqlDbType.Int
					oParams(0).spValue = str_Transid
					oParams(1).spName = "@dealercode"
					oParams(1).spType = SqlDbType.VarChar
					oParams(1).spValue = o_Row("dealercode").ToString.Trim
					oParams(2).spName = "@createddate"
					oParams(2).spType = SqlDbType.DateTime
					oParams(2).spValue = o_Row("createddate").ToString.Trim
					oParams(3).spName = "@ApptDate"
					oParams(3).spType = SqlDbType.SmallDateTime
					oParams(3).spValue = o_Row("selecteddate").ToString.Trim
					' This call uses its own connection, built from the ccare setting, rather than
					' the default connection of Library.Sql.
					Dim tempSql As New SqlClient.SqlConnection
					tempSql.ConnectionString = ConfigurationManager.AppSettings("ccare")
					intRes = objSql.ExecuteSqlWithConnection("stp_CARE_addApptLead", tempSql, oParams, CommandType.StoredProcedure, 120)
					' A result of -2 is turned into a DataException so the Catch logs it, and the
					' method still returns False.
					If intRes = -2 Then Throw New System.Data.DataException
					' Exit For limits the update to the first row even when several are returned.
					Exit For
				Next
				Return False
			End If
		Catch ex As Exception
			EvLog.WriteEntry("sub_CheckForCCareApptUpdates() Transid: " & str_Transid & " " & ex.Message)
			Return False
		Finally
			objSql = Nothing
			o_Row = Nothing
			oDs = Nothing
			oDsCutoff = Nothing
		End Try
	End Function

	''' <summary>
	''' Saves a lead body with its subject, sender and lead type, and returns the id from the first
	''' column of the first result row. An empty result or a returned 0 raises error 99, which the
	''' Catch logs, so the function then returns its default 0; the caller treats anything not above
	''' 0 as failure.
	''' </summary>
	Function fnc_SaveLeadContent(ByVal str_Transid As String, ByVal str_Dealerid As String, ByVal str_From As String, ByVal str_Content As String, ByVal str_Subject As String, ByVal int_LeadType As Integer) As Integer
		Dim obj_MySql As New Sql
		Dim oDse As New DataSet
		Dim arParams(4) As Sql.StoredProcedureParameters
		Dim intReturnCode As Integer

		Try
			arParams(0).spName = "@Transid"
			arParams(0).spType = SqlDbType.Int
			arParams(0).spValue = CInt(str_Transid)
			arParams(1).spName = "@Subject"
			arParams(1).spType = SqlDbType.VarChar
			arParams(1).spValue = str_Subject
			arParams(2).spName = "@LeadContent"
			arParams(2).spType = SqlDbType.VarChar
			arParams(2).spValue = str_Content
			arParams(3).spName = "@emailFrom"
			arParams(3).spType = SqlDbType.VarChar
			arParams(3).spValue = str_From
			arParams(4).spName = "@LeadType"
			arParams(4).spType = SqlDbType.TinyInt
			arParams(4).spValue = int_LeadType
			oDse = obj_MySql.ReturnDatasetFromSP("stp_ldas_SaveLeadContent", arParams, 120)

			If oDse.Tables(0).Rows.Count > 0 Then
				intReturnCode = oDse.Tables(0).Rows(0)(0)
			End If
			If intReturnCode = 0 Then
				Err.Raise(99, "fnc_SaveLeadContent()", "Could not save lead content in tblLeadsEmails table - Transid: " & str_Transid, Nothing, Nothing)
			End If
			fnc_SaveLeadContent = intReturnCode
		Catch ex As Exception
			EvLog.WriteEntry("fnc_SaveLeadContent() " & str_Transid & " " & ex.Message, EventLogEntryType.Error)
		Finally
			obj_MySql = Nothing
			oDse = Nothing
		End Try
	End Function
	''' <summary>
	''' Adds one recipient address to a saved lead email; returns True only when the command
	''' completed without an exception, and logs and returns False otherwise.
	''' </summary>
	Function fnc_SaveLeadEmailAddrs(ByVal int_Emailid As Integer, ByVal str_To As String) As Boolean
		Dim oDse As New DataSet
		Dim obj_MySql As New Sql
		Dim arParams(1) As Sql.StoredProcedureParameters

		Try
			fnc_SaveLeadEmailAddrs = False

			arParams(0).spName = "@emailid"
			arParams(0).spType = SqlDbType.Int
			arParams(0).spValue = int_Emailid
			arParams(1).spName = "@emailTo"
			arParams(1).spType = SqlDbType.VarChar
			arParams(1).spValue = str_To
			obj_MySql.ExecuteSql("stp_ldas_SaveLeadRecipients", arParams, CommandType.Text, 120)
			fnc_SaveLeadEmailAddrs = True
		Catch ex As Exception
			EvLog.WriteEntry("fnc_SaveLeadEmailAddrs() " & ex.Message, EventLogEntryType.Error)
		Finally
			obj_MySql = Nothing
			oDse = Nothing
			arParams = Nothing
		End Try
	End Function

	''' <summary>
	''' Inserts the PreferSpanish text after a known section of a generated lead when the
	''' transaction's trade record is marked Spanish. Format 4 is the plain-text layout and format 5
	''' the XML layout; any other id, a missing marker or an exception returns LeadContent
	''' unchanged.
	''' </summary>
	Public Function AddLeadCommentForSpanishLead(ByVal LeadContent As String, ByVal TransID As String, ByVal FormatID As Integer) As String
		Dim str_newLeadContent As String = ""
		Dim bool_isSpanishLead As Boolean = False
		Dim leadcomment_identifier As String = ""
		Dim leadcomment_endidentifier As String = ""
		Dim leadcomment As String = ""
		Dim oDs As New DataSet
		Dim obj_Row As DataRow
		Dim obj_MySql As New Sql
		Dim defaultSpanishComment As String = ConfigurationManager.AppSettings("PreferSpanish")

		Try
			If FormatID = 4 Then
				leadcomment_identifier = "** Taldevel Information **"
				leadcomment_endidentifier = "**"
			ElseIf FormatID = 5 Then
				leadcomment_identifier = "<vehicle interest=""taldevel"""
				leadcomment_endidentifier = "</vehicle>"
			End If
			Dim startPosID As Integer = InStr(1, LeadContent, leadcomment_identifier)
			Dim endPosID As Integer = 0
			If startPosID > 0 Then
				If FormatID = 4 Then
					' For format 4 the section runs from the header to the next '**', which is the
					' start of the following section heading; trailing whitespace is trimmed so
					' the inserted text follows the last field line.
					endPosID = InStr(startPosID + leadcomment_identifier.Length, LeadContent, leadcomment_endidentifier)
					If endPosID > 0 Then
						leadcomment = Mid(LeadContent, startPosID, endPosID - startPosID)
					End If
					If leadcomment.EndsWith(vbCrLf) Then
						leadcomment = leadcomment.TrimEnd()
					End If
				ElseIf FormatID = 5 Then
					' For format 5 the vehicle element is located first, but the comment text
					' found below replaces it as the search target.
					endPosID = InStr(startPosID + 1, LeadContent, leadcomment_endidentifier)
					If endPosID > 0 Then
						leadcomment = Mid(LeadContent, startPosID, endPosID - startPosID + leadcomment_endidentifier.Length)
					End If

					leadcomment_identifier = "<comments>"
					leadcomment_endidentifier = "</comments>"
					startPosID = InStr(1, LeadContent, leadcomment_identifier)
					endPosID = 0
					If startPosID > 0 Then
						endPosID = InStr(startPosID + 1, LeadContent, leadcomment_endidentifier)
						If endPosID > 0 Then
							' The length works out to the inner text: with
							' '<comments>Hi</comments>' at position 1 the end is 13, so Mid starts
							' at 11 and takes 13 - 1 - 11 + 1 = 2 characters, giving 'Hi'.
							leadcomment = Mid(LeadContent, startPosID + leadcomment_identifier.Length, endPosID - startPosID - leadcomment_endidentifier.Length + 1)
						End If
					End If
				End If
			End If
			' The trade record is read only when both markers were found; with several rows, the
			' last row's spanish flag decides.
			If startPosID > 0 And endPosID > 0 Then
				oDs = obj_MySql.ReturnDataset("stp_ldas_GetTradeRecord " & TransID, 120)
				If Not oDs Is Nothing Then
					For Each obj_Row In oDs.Tables(0).Rows
						bool_isSpanishLead = CType(obj_Row("spanish"), Boolean)
					Next
				End If
			End If
			If bool_isSpanishLead Then
				' String.Replace changes every occurrence of the section text, not just the first;
				' an empty section text makes String.Replace throw, which the Catch turns into the
				' unchanged content.
				str_newLeadContent = LeadContent.Replace(leadcomment, leadcomment & vbCrLf & vbCrLf & defaultSpanishComment & vbCrLf)
			End If
			AddLeadCommentForSpanishLead = IIf(str_newLeadContent = "", LeadContent, str_newLeadContent)
		Catch ex As Exception
			AddLeadCommentForSpanishLead = LeadContent
		Finally
			obj_MySql = Nothing
			oDs.Dispose()
			obj_Row = Nothing
		End Try

	End Function

End Class

' Wraps a remote SOAP lead service in a client class built on SoapHttpClientProtocol, exposing
' each of its nineteen operations in three styles: a blocking call, a Begin/End pair around
' IAsyncResult, and event-based Async overloads that finish by raising a matching Completed event.
' Every style passes the operation name and a positional argument array to the base class's
' Invoke, BeginInvoke or InvokeAsync, and reads the reply from element zero of the returned array.
' Event-based calls share one lazily created SendOrPostCallback per operation, which routes
' completion to a private handler that raises the public event. The constructor, Url and
' UseDefaultCredentials cooperate through one flag, so default credentials chosen automatically
' for a localhost development endpoint are dropped when the client moves to another host, unless
' the caller picked a credential mode.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LeadManager
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding and its XML namespace, which the per-method
    ''' SOAP attributes below are resolved against. DebuggerStepThrough makes the debugger step over
    ''' these members, so stepping into a call lands past this class unless a breakpoint is set
    ''' inside it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LeadManager", [Namespace]:="http://Miveren.Globals.Leads.ServiceContracts/2008/04")>  _
    Public Class LeadManager
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion delegate for the event-based GetLeadInfoAsync. It stays Nothing until
        ''' the first such call and is then reused by every later call. Each operation below keeps
        ''' its own field of this kind, so a completion only ever reaches the handler and event of
        ''' the operation that started it.
        ''' </summary>
        Private GetLeadInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazy delegate cache for SaveLeadInfoAsync, filled on its first call and reused
        ''' afterwards.
        ''' </summary>
        Private SaveLeadInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetADFLeadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTradeViewsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomParamByDealerCDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomParamByProfileIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVYTCustomParamByVYTIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVYTCustomParamServicesByLeadIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveVYTCustomParamInfosOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedDealerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for ProcessLeads, an operation with no return value. Its handler
        ''' raises the event with plain AsyncCompletedEventArgs rather than a result-bearing args
        ''' type.
        ''' </summary>
        Private ProcessLeadsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProcessNextLeadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAppraisalForLeadOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for the other operation without a return value. Like ProcessLeads,
        ''' it completes with plain AsyncCompletedEventArgs.
        ''' </summary>
        Private ProcessLeadDispositionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLeadInsightOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTaxSavingsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLeadInsightLinkOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLeadTypeByLeadTypeIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveSurveyInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen a credential mode, or once the constructor found a
        ''' non-local endpoint. While it stays False, the Url setter may switch default credentials
        ''' off on its own. It starts as False, like every Boolean field.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Runs the SoapHttpClientProtocol constructor first, so the base protocol state exists
            ' before the URL is assigned.
            MyBase.New
            ' Assigning through Me.Url runs the shadowing setter below rather than the base
            ' property. The endpoint comes from the application settings entry and goes through
            ' the same credential check as any later change.
            Me.Url = My.MySettings.Default.LeadAssembler_LeadManager_LeadManager
            ' A URL on host localhost with a port of 1024 or above counts as a local development
            ' server. For such a URL, the client sends default credentials without being asked.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Goes through the shadowing property, which also sets the flag to True. The next
                ' line resets the flag, so these two lines must stay in this order.
                Me.UseDefaultCredentials = true
                ' Marks the credential choice as automatic, so a later move to a non-local URL can
                ' undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other endpoint leaves UseDefaultCredentials at the base default and freezes
                ' that choice. After this, URL changes never touch credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, unlike Overrides, only hides the base Url. Code that holds this object through
        ''' a SoapHttpClientProtocol or other base-typed variable sets the base property directly
        ''' and skips the credential adjustment.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Compares the old URL, still held in MyBase.Url, with the incoming value.
                ' Credentials are turned off only when three things hold: the client moves from a
                ' local development URL to a non-local one, and the automatic choice was never
                ' overridden. Example: from localhost port 8080 to a server by another host name,
                ' all three tests pass and default credentials are dropped. From localhost port
                ' 8080 to localhost port 9000, the third test fails and they stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the choice as explicit and block any
                    ' later automatic change.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored only after the check, because the check needs the previous
                ' value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment, True or False, counts as the caller's own choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Applies the value to the base protocol, which decides whether requests carry the
                ' process's default credentials.
                MyBase.UseDefaultCredentials = value
                ' From here on, the Url setter leaves credentials alone, even when the endpoint
                ' moves away from localhost.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetLeadInfoCompleted As GetLeadInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveLeadInfoCompleted As SaveLeadInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetADFLeadCompleted As GetADFLeadCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTradeViewsCompleted As GetTradeViewsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCustomParamByDealerCDCompleted As GetCustomParamByDealerCDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCustomParamByProfileIDCompleted As GetCustomParamByProfileIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetVYTCustomParamByVYTIDCompleted As GetVYTCustomParamByVYTIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetVYTCustomParamServicesByLeadIDCompleted As GetVYTCustomParamServicesByLeadIDCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveVYTCustomParamInfosCompleted As SaveVYTCustomParamInfosCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAssignedDealerCompleted As GetAssignedDealerCompletedEventHandler
        
        '''<remarks/>
        Public Event ProcessLeadsCompleted As ProcessLeadsCompletedEventHandler
        
        '''<remarks/>
        Public Event ProcessNextLeadCompleted As ProcessNextLeadCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAppraisalForLeadCompleted As GetAppraisalForLeadCompletedEventHandler
        
        '''<remarks/>
        Public Event ProcessLeadDispositionCompleted As ProcessLeadDispositionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLeadInsightCompleted As GetLeadInsightCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTaxSavingsCompleted As GetTaxSavingsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLeadInsightLinkCompleted As GetLeadInsightLinkCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLeadTypeByLeadTypeIDCompleted As GetLeadTypeByLeadTypeIDCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveSurveyInfoCompleted As SaveSurveyInfoCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetLeadInfo", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLeadInfo(ByVal LeadID As Long, ByVal ServerID As Byte) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://Miveren.Globals.Leads.DataTypes/2008/04")> LeadInfo
            ' Blocks until the reply arrives. Invoke finds this method's SOAP attributes by the
            ' name passed as a string, so the string must match the method name exactly. The array
            ' order must match the parameter order. A SOAP fault from the service surfaces as an
            ' exception thrown from this call.
            Dim results() As Object = Me.Invoke("GetLeadInfo", New Object() {LeadID, ServerID})
            ' Element zero of the results holds the deserialized return value. An absent or nil
            ' element leaves Nothing here, so callers should not assume a LeadInfo came back.
            Return CType(results(0),LeadInfo)
        End Function
        
        '''<remarks/>
        Public Function BeginGetLeadInfo(ByVal LeadID As Long, ByVal ServerID As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request and returns at once. The callback runs when the reply is
            ' ready, and asyncState rides along on the returned IAsyncResult. Each Begin call
            ' needs a matching EndGetLeadInfo to collect the result or the error.
            Return Me.BeginInvoke("GetLeadInfo", New Object() {LeadID, ServerID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetLeadInfo(ByVal asyncResult As System.IAsyncResult) As LeadInfo
            ' Waits for the call started by BeginGetLeadInfo if it has not finished. Any fault or
            ' transport error it hit is rethrown here, not in BeginGetLeadInfo or the callback.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same element-zero cast as the blocking form, so both paths return an identical
            ' value for the same reply.
            Return CType(results(0),LeadInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLeadInfoAsync(ByVal LeadID As Long, ByVal ServerID As Byte)
            ' Shorthand that passes Nothing as the user state. The base class tracks pending
            ' event-based calls by their state object, so overlapping calls of this kind each need
            ' their own state.
            Me.GetLeadInfoAsync(LeadID, ServerID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLeadInfoAsync(ByVal LeadID As Long, ByVal ServerID As Byte, ByVal userState As Object)
            ' The callback delegate is created on first use and cached in its field, so every
            ' later GetLeadInfoAsync call hands the same instance to InvokeAsync.
            If (Me.GetLeadInfoOperationCompleted Is Nothing) Then
                Me.GetLeadInfoOperationCompleted = AddressOf Me.OnGetLeadInfoOperationCompleted
            End If
            ' InvokeAsync captures the caller's synchronization context when the call starts. The
            ' completion callback is posted back to that context, such as a UI thread, rather than
            ' running on an arbitrary worker thread.
            Me.InvokeAsync("GetLeadInfo", New Object() {LeadID, ServerID}, Me.GetLeadInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target posted by InvokeAsync. The argument arrives typed as Object but holds
        ''' an InvokeCompletedEventArgs, which the cast below relies on.
        ''' </summary>
        Private Sub OnGetLeadInfoOperationCompleted(ByVal arg As Object)
            ' GetLeadInfoCompletedEvent is the hidden backing field that Visual Basic creates for
            ' the event. Testing it skips building event args when no handler is attached, and in
            ' that case the reply is simply dropped.
            If (Not (Me.GetLeadInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel together with the results. A failed or cancelled call
                ' still raises the event, so handlers must inspect those before trusting the
                ' result.
                RaiseEvent GetLeadInfoCompleted(Me, New GetLeadInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/SaveLeadInfo", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveLeadInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://Miveren.Globals.Leads.DataTypes/2008/04")> ByVal leadInfo As LeadInfo) As Long
            ' The whole LeadInfo goes out as one element in the data-types namespace named on the
            ' parameter. The service's Long reply comes back in element zero.
            Dim results() As Object = Me.Invoke("SaveLeadInfo", New Object() {leadInfo})
            ' Converting an Object of Nothing to Long gives 0 in Visual Basic. A zero here can
            ' therefore mean a real zero or a reply with no value.
            Return CType(results(0),Long)
        End Function
        
        '''<remarks/>
        Public Function BeginSaveLeadInfo(ByVal leadInfo As LeadInfo, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking form of the save. The Long produced by the service can only be read by
            ' passing the returned IAsyncResult to EndSaveLeadInfo.
            Return Me.BeginInvoke("SaveLeadInfo", New Object() {leadInfo}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSaveLeadInfo(ByVal asyncResult As System.IAsyncResult) As Long
            ' A save failure on the service side is rethrown here, so a caller that never calls
            ' EndSaveLeadInfo never learns the save failed.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Long)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveLeadInfoAsync(ByVal leadInfo As LeadInfo)
            ' Passes Nothing as the user state. Overlapping saves therefore need the other
            ' overload with a distinct state each.
            Me.SaveLeadInfoAsync(leadInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveLeadInfoAsync(ByVal leadInfo As LeadInfo, ByVal userState As Object)
            ' Lazily creates this operation's own callback, so save completions raise
            ' SaveLeadInfoCompleted and never the GetLeadInfo event.
            If (Me.SaveLeadInfoOperationCompleted Is Nothing) Then
                Me.SaveLeadInfoOperationCompleted = AddressOf Me.OnSaveLeadInfoOperationCompleted
            End If
            ' The LeadInfo reference is wrapped in a one-element array, matching the single
            ' parameter of the SOAP method.
            Me.InvokeAsync("SaveLeadInfo", New Object() {leadInfo}, Me.SaveLeadInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveLeadInfoOperationCompleted(ByVal arg As Object)
            ' Without a SaveLeadInfoCompleted handler, the outcome of the save, including any
            ' error, goes unobserved.
            If (Not (Me.SaveLeadInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Long result stays inside the results array handed to the typed args; reading
                ' it is left to that args class.
                RaiseEvent SaveLeadInfoCompleted(Me, New SaveLeadInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetADFLead", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetADFLead(ByVal LeadID As Long, ByVal NPL As Boolean, ByVal FormatID As Integer, ByVal ServerID As Byte) As String
            ' Four positional arguments in declaration order: LeadID, NPL, FormatID, ServerID.
            ' Request elements are written from this array by position, so reordering it would
            ' send values under the wrong element names.
            Dim results() As Object = Me.Invoke("GetADFLead", New Object() {LeadID, NPL, FormatID, ServerID})
            ' The reply is a single string. CType leaves a Nothing reply as Nothing, so callers
            ' must handle that case before parsing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetADFLead(ByVal LeadID As Long, ByVal NPL As Boolean, ByVal FormatID As Integer, ByVal ServerID As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The same four arguments in the same order as the blocking form. The two must stay in
            ' step if a parameter is ever added.
            Return Me.BeginInvoke("GetADFLead", New Object() {LeadID, NPL, FormatID, ServerID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetADFLead(ByVal asyncResult As System.IAsyncResult) As String
            ' Any fault from the service is rethrown here, when the result is collected.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetADFLeadAsync(ByVal LeadID As Long, ByVal NPL As Boolean, ByVal FormatID As Integer, ByVal ServerID As Byte)
            ' Passes Nothing as the user state and otherwise forwards every argument unchanged.
            Me.GetADFLeadAsync(LeadID, NPL, FormatID, ServerID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetADFLeadAsync(ByVal LeadID As Long, ByVal NPL As Boolean, ByVal FormatID As Integer, ByVal ServerID As Byte, ByVal userState As Object)
            ' First call of GetADFLeadAsync creates and stores the callback; later calls reuse it.
            If (Me.GetADFLeadOperationCompleted Is Nothing) Then
                Me.GetADFLeadOperationCompleted = AddressOf Me.OnGetADFLeadOperationCompleted
            End If
            ' Uses the same argument order as the synchronous method. A mismatch here would affect
            ' only the event-based path.
            Me.InvokeAsync("GetADFLead", New Object() {LeadID, NPL, FormatID, ServerID}, Me.GetADFLeadOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetADFLeadOperationCompleted(ByVal arg As Object)
            ' Skips the event when no handler is subscribed to GetADFLeadCompleted.
            If (Not (Me.GetADFLeadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw result array; the string reply sits in its first slot.
                RaiseEvent GetADFLeadCompleted(Me, New GetADFLeadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetTradeViews", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTradeViews(ByVal transid As Decimal, ByVal email As String, ByVal origDealercd As String, ByVal dealercd As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal processed As Short, ByVal invalidstatus As Short) As TradeView()
            ' Eight filter arguments travel in exactly this order, matching the parameter list.
            ' The two Date bounds are serialized as XML dateTime values, so their Kind (local, UTC
            ' or unspecified) affects the time zone text written.
            Dim results() As Object = Me.Invoke("GetTradeViews", New Object() {transid, email, origDealercd, dealercd, dtFrom, dtTo, processed, invalidstatus})
            ' The array cast keeps Nothing as Nothing. An absent list arrives as Nothing, not as
            ' an empty array, so check it before iterating.
            Return CType(results(0),TradeView())
        End Function
        
        '''<remarks/>
        Public Function BeginGetTradeViews(ByVal transid As Decimal, ByVal email As String, ByVal origDealercd As String, ByVal dealercd As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal processed As Short, ByVal invalidstatus As Short, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Carries the same eight values as the blocking call, plus the callback and the
            ' caller's state.
            Return Me.BeginInvoke("GetTradeViews", New Object() {transid, email, origDealercd, dealercd, dtFrom, dtTo, processed, invalidstatus}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetTradeViews(ByVal asyncResult As System.IAsyncResult) As TradeView()
            ' Rethrows errors from the search. Otherwise it returns what the service sent, which
            ' may be Nothing rather than an empty array.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),TradeView())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTradeViewsAsync(ByVal transid As Decimal, ByVal email As String, ByVal origDealercd As String, ByVal dealercd As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal processed As Short, ByVal invalidstatus As Short)
            ' Short overload that passes Nothing for the user state after the eight filter values.
            Me.GetTradeViewsAsync(transid, email, origDealercd, dealercd, dtFrom, dtTo, processed, invalidstatus, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTradeViewsAsync(ByVal transid As Decimal, ByVal email As String, ByVal origDealercd As String, ByVal dealercd As String, ByVal dtFrom As Date, ByVal dtTo As Date, ByVal processed As Short, ByVal invalidstatus As Short, ByVal userState As Object)
            ' Lazily creates the GetTradeViews callback the first time this path is used.
            If (Me.GetTradeViewsOperationCompleted Is Nothing) Then
                Me.GetTradeViewsOperationCompleted = AddressOf Me.OnGetTradeViewsOperationCompleted
            End If
            ' The argument array is built fresh on each call, so changing a variable afterwards
            ' does not alter a request already started.
            Me.InvokeAsync("GetTradeViews", New Object() {transid, email, origDealercd, dealercd, dtFrom, dtTo, processed, invalidstatus}, Me.GetTradeViewsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTradeViewsOperationCompleted(ByVal arg As Object)
            ' Does nothing when no GetTradeViewsCompleted handler is subscribed.
            If (Not (Me.GetTradeViewsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The TradeView array, or Nothing, stays in the first slot of Results.
                RaiseEvent GetTradeViewsCompleted(Me, New GetTradeViewsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetCustomParamByDealerCD", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomParamByDealerCD(ByVal DealerCD As String) As CustomParam()
            ' A single string key is sent. The reply is deserialized as an array of CustomParam.
            Dim results() As Object = Me.Invoke("GetCustomParamByDealerCD", New Object() {DealerCD})
            ' Nothing stays Nothing through the array cast, so an empty or missing list must be
            ' told apart from a failed call by the caller.
            Return CType(results(0),CustomParam())
        End Function
        
        '''<remarks/>
        Public Function BeginGetCustomParamByDealerCD(ByVal DealerCD As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous start of the dealer-code lookup. Collect the outcome with
            ' EndGetCustomParamByDealerCD.
            Return Me.BeginInvoke("GetCustomParamByDealerCD", New Object() {DealerCD}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCustomParamByDealerCD(ByVal asyncResult As System.IAsyncResult) As CustomParam()
            ' Blocks if the lookup is still running, then rethrows any error or returns the array.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CustomParam())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCustomParamByDealerCDAsync(ByVal DealerCD As String)
            ' Forwards with a Nothing user state.
            Me.GetCustomParamByDealerCDAsync(DealerCD, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCustomParamByDealerCDAsync(ByVal DealerCD As String, ByVal userState As Object)
            ' The delegate is created once and kept, so later calls avoid allocating a new one.
            If (Me.GetCustomParamByDealerCDOperationCompleted Is Nothing) Then
                Me.GetCustomParamByDealerCDOperationCompleted = AddressOf Me.OnGetCustomParamByDealerCDOperationCompleted
            End If
            ' Packs the single dealer code into a one-element argument array.
            Me.InvokeAsync("GetCustomParamByDealerCD", New Object() {DealerCD}, Me.GetCustomParamByDealerCDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomParamByDealerCDOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before doing any work.
            If (Not (Me.GetCustomParamByDealerCDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the four completion values into the typed args unchanged.
                RaiseEvent GetCustomParamByDealerCDCompleted(Me, New GetCustomParamByDealerCDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetCustomParamByProfileID", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomParamByProfileID(ByVal ProfileID As Integer) As CustomParam()
            ' The Integer ProfileID is the only argument. Results come back as the same
            ' CustomParam array type as the dealer-code lookup.
            Dim results() As Object = Me.Invoke("GetCustomParamByProfileID", New Object() {ProfileID})
            ' Same Nothing-preserving array cast as GetCustomParamByDealerCD.
            Return CType(results(0),CustomParam())
        End Function
        
        '''<remarks/>
        Public Function BeginGetCustomParamByProfileID(ByVal ProfileID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form of the profile lookup. Like every Begin method here, it needs its End
            ' counterpart.
            Return Me.BeginInvoke("GetCustomParamByProfileID", New Object() {ProfileID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCustomParamByProfileID(ByVal asyncResult As System.IAsyncResult) As CustomParam()
            ' Rethrows any fault before casting, so a cast is attempted only on a successful
            ' reply.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CustomParam())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCustomParamByProfileIDAsync(ByVal ProfileID As Integer)
            ' Forwards with no user state.
            Me.GetCustomParamByProfileIDAsync(ProfileID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCustomParamByProfileIDAsync(ByVal ProfileID As Integer, ByVal userState As Object)
            ' Lazily creates the GetCustomParamByProfileID callback.
            If (Me.GetCustomParamByProfileIDOperationCompleted Is Nothing) Then
                Me.GetCustomParamByProfileIDOperationCompleted = AddressOf Me.OnGetCustomParamByProfileIDOperationCompleted
            End If
            ' The Integer is boxed into the argument array and serialized as the single request
            ' element.
            Me.InvokeAsync("GetCustomParamByProfileID", New Object() {ProfileID}, Me.GetCustomParamByProfileIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomParamByProfileIDOperationCompleted(ByVal arg As Object)
            ' Returns silently when nothing listens for GetCustomParamByProfileIDCompleted.
            If (Not (Me.GetCustomParamByProfileIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the typed args from the base completion data.
                RaiseEvent GetCustomParamByProfileIDCompleted(Me, New GetCustomParamByProfileIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetVYTCustomParamByVYTID", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVYTCustomParamByVYTID(ByVal VYTID As String) As DeliveryCustomParam()
            ' Sends the VYTID string and returns an array of DeliveryCustomParam, a different
            ' element type from the other custom-param lookups.
            Dim results() As Object = Me.Invoke("GetVYTCustomParamByVYTID", New Object() {VYTID})
            ' Array cast; a Nothing reply stays Nothing.
            Return CType(results(0),DeliveryCustomParam())
        End Function
        
        '''<remarks/>
        Public Function BeginGetVYTCustomParamByVYTID(ByVal VYTID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form; pair with EndGetVYTCustomParamByVYTID.
            Return Me.BeginInvoke("GetVYTCustomParamByVYTID", New Object() {VYTID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetVYTCustomParamByVYTID(ByVal asyncResult As System.IAsyncResult) As DeliveryCustomParam()
            ' Collects the reply or rethrows its error.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DeliveryCustomParam())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVYTCustomParamByVYTIDAsync(ByVal VYTID As String)
            ' Forwards with a Nothing user state.
            Me.GetVYTCustomParamByVYTIDAsync(VYTID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVYTCustomParamByVYTIDAsync(ByVal VYTID As String, ByVal userState As Object)
            ' Lazily creates the callback used by every GetVYTCustomParamByVYTIDAsync call.
            If (Me.GetVYTCustomParamByVYTIDOperationCompleted Is Nothing) Then
                Me.GetVYTCustomParamByVYTIDOperationCompleted = AddressOf Me.OnGetVYTCustomParamByVYTIDOperationCompleted
            End If
            ' One string argument in a one-element array.
            Me.InvokeAsync("GetVYTCustomParamByVYTID", New Object() {VYTID}, Me.GetVYTCustomParamByVYTIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVYTCustomParamByVYTIDOperationCompleted(ByVal arg As Object)
            ' Skips the event when unsubscribed.
            If (Not (Me.GetVYTCustomParamByVYTIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data for GetVYTCustomParamByVYTIDCompleted.
                RaiseEvent GetVYTCustomParamByVYTIDCompleted(Me, New GetVYTCustomParamByVYTIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetVYTCustomParamServicesByLea"& _ 
            "dID", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVYTCustomParamServicesByLeadID(ByVal LeadID As Decimal, ByVal ServiceTypeID As Short) As DeliveryCustomParamService()
            ' Unlike most methods here, which take LeadID as Long, this one takes it as Decimal,
            ' together with a Short service type. A caller holding a Long must widen it to Decimal
            ' before the call. The SOAP action on the attribute above is split over two lines with
            ' the & operator and joined at compile time into one action string.
            Dim results() As Object = Me.Invoke("GetVYTCustomParamServicesByLeadID", New Object() {LeadID, ServiceTypeID})
            ' The reply is an array of DeliveryCustomParamService, and Nothing stays Nothing.
            Return CType(results(0),DeliveryCustomParamService())
        End Function
        
        '''<remarks/>
        Public Function BeginGetVYTCustomParamServicesByLeadID(ByVal LeadID As Decimal, ByVal ServiceTypeID As Short, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with the same two arguments in the same order.
            Return Me.BeginInvoke("GetVYTCustomParamServicesByLeadID", New Object() {LeadID, ServiceTypeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetVYTCustomParamServicesByLeadID(ByVal asyncResult As System.IAsyncResult) As DeliveryCustomParamService()
            ' Returns the array or rethrows the service's error.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DeliveryCustomParamService())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVYTCustomParamServicesByLeadIDAsync(ByVal LeadID As Decimal, ByVal ServiceTypeID As Short)
            ' Forwards with no user state.
            Me.GetVYTCustomParamServicesByLeadIDAsync(LeadID, ServiceTypeID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVYTCustomParamServicesByLeadIDAsync(ByVal LeadID As Decimal, ByVal ServiceTypeID As Short, ByVal userState As Object)
            ' Lazily creates this operation's callback.
            If (Me.GetVYTCustomParamServicesByLeadIDOperationCompleted Is Nothing) Then
                Me.GetVYTCustomParamServicesByLeadIDOperationCompleted = AddressOf Me.OnGetVYTCustomParamServicesByLeadIDOperationCompleted
            End If
            ' The Decimal and Short values are boxed into the argument array in parameter order.
            Me.InvokeAsync("GetVYTCustomParamServicesByLeadID", New Object() {LeadID, ServiceTypeID}, Me.GetVYTCustomParamServicesByLeadIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVYTCustomParamServicesByLeadIDOperationCompleted(ByVal arg As Object)
            ' Returns when no handler is subscribed.
            If (Not (Me.GetVYTCustomParamServicesByLeadIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetVYTCustomParamServicesByLeadIDCompleted with the raw result array
                ' inside.
                RaiseEvent GetVYTCustomParamServicesByLeadIDCompleted(Me, New GetVYTCustomParamServicesByLeadIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/SaveVYTCustomParamInfos", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveVYTCustomParamInfos(ByVal DeliveryCustomParamInfos() As DeliveryCustomParamInfo) As Boolean
            ' The whole array is wrapped as the single element of a new Object array. Passing the
            ' DeliveryCustomParamInfo array directly as the argument list would, through array
            ' covariance, treat each item as a separate parameter.
            Dim results() As Object = Me.Invoke("SaveVYTCustomParamInfos", New Object() {DeliveryCustomParamInfos})
            ' A missing Boolean reply converts to False, which looks the same as the service
            ' reporting failure.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginSaveVYTCustomParamInfos(ByVal DeliveryCustomParamInfos() As DeliveryCustomParamInfo, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Wraps the array the same way as the blocking form, so it travels as one parameter.
            Return Me.BeginInvoke("SaveVYTCustomParamInfos", New Object() {DeliveryCustomParamInfos}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSaveVYTCustomParamInfos(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Rethrows any error raised while saving, then returns the Boolean.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveVYTCustomParamInfosAsync(ByVal DeliveryCustomParamInfos() As DeliveryCustomParamInfo)
            ' Forwards the array with a Nothing user state.
            Me.SaveVYTCustomParamInfosAsync(DeliveryCustomParamInfos, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveVYTCustomParamInfosAsync(ByVal DeliveryCustomParamInfos() As DeliveryCustomParamInfo, ByVal userState As Object)
            ' Lazily creates the SaveVYTCustomParamInfos callback.
            If (Me.SaveVYTCustomParamInfosOperationCompleted Is Nothing) Then
                Me.SaveVYTCustomParamInfosOperationCompleted = AddressOf Me.OnSaveVYTCustomParamInfosOperationCompleted
            End If
            ' Again wraps the array as one argument, for the same covariance reason as the
            ' blocking call.
            Me.InvokeAsync("SaveVYTCustomParamInfos", New Object() {DeliveryCustomParamInfos}, Me.SaveVYTCustomParamInfosOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveVYTCustomParamInfosOperationCompleted(ByVal arg As Object)
            ' Without a handler, both the Boolean outcome and any error are discarded.
            If (Not (Me.SaveVYTCustomParamInfosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises SaveVYTCustomParamInfosCompleted with the completion data.
                RaiseEvent SaveVYTCustomParamInfosCompleted(Me, New SaveVYTCustomParamInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2010/04/GetAssignedDealer", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetAssignedDealer(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://Miveren.Globals.Leads.ServiceContracts/2008/04")> ByVal LeadID As Long) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://Miveren.Globals.Leads.ServiceContracts/2008/04")> String
            ' This operation alone uses the Bare parameter style with a SOAP action in a different
            ' contract namespace. LeadID is written directly as a body element in the namespace on
            ' the parameter, with no wrapper element named after the method. The String reply is
            ' read the same way.
            Dim results() As Object = Me.Invoke("GetAssignedDealer", New Object() {LeadID})
            ' The dealer comes back as a plain string; Nothing stays Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetAssignedDealer(ByVal LeadID As Long, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form; the Bare layout from the blocking method's attribute still applies,
            ' since the base class looks the method up by this name.
            Return Me.BeginInvoke("GetAssignedDealer", New Object() {LeadID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAssignedDealer(ByVal asyncResult As System.IAsyncResult) As String
            ' Returns the string or rethrows the error.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAssignedDealerAsync(ByVal LeadID As Long)
            ' Forwards with no user state.
            Me.GetAssignedDealerAsync(LeadID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAssignedDealerAsync(ByVal LeadID As Long, ByVal userState As Object)
            ' Lazily creates the GetAssignedDealer callback.
            If (Me.GetAssignedDealerOperationCompleted Is Nothing) Then
                Me.GetAssignedDealerOperationCompleted = AddressOf Me.OnGetAssignedDealerOperationCompleted
            End If
            ' The single Long becomes the only element of the request body.
            Me.InvokeAsync("GetAssignedDealer", New Object() {LeadID}, Me.GetAssignedDealerOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAssignedDealerOperationCompleted(ByVal arg As Object)
            ' Returns when unsubscribed.
            If (Not (Me.GetAssignedDealerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetAssignedDealerCompleted with the string inside Results.
                RaiseEvent GetAssignedDealerCompleted(Me, New GetAssignedDealerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/ProcessLeads", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ProcessLeads()
            ' New Object(-1) {} is an empty array, since an upper bound of -1 means zero elements,
            ' because the operation takes no arguments. There is no return value to read, but a
            ' fault still throws from here.
            Me.Invoke("ProcessLeads", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Function BeginProcessLeads(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts ProcessLeads without blocking; the empty argument array matches the
            ' parameterless method.
            Return Me.BeginInvoke("ProcessLeads", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndProcessLeads(ByVal asyncResult As System.IAsyncResult)
            ' The returned results are ignored, yet this call is still needed to wait for
            ' completion and observe any error.
            Me.EndInvoke(asyncResult)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProcessLeadsAsync()
            ' Forwards with a Nothing user state.
            Me.ProcessLeadsAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProcessLeadsAsync(ByVal userState As Object)
            ' Lazily creates the ProcessLeads callback.
            If (Me.ProcessLeadsOperationCompleted Is Nothing) Then
                Me.ProcessLeadsOperationCompleted = AddressOf Me.OnProcessLeadsOperationCompleted
            End If
            ' Empty arguments; only the completion, error and cancellation state come back.
            Me.InvokeAsync("ProcessLeads", New Object(-1) {}, Me.ProcessLeadsOperationCompleted, userState)
        End Sub
        
        Private Sub OnProcessLeadsOperationCompleted(ByVal arg As Object)
            ' Skips the event when no handler is attached.
            If (Not (Me.ProcessLeadsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs carries only Error, Cancelled and UserState, since
                ' there are no results to pass.
                RaiseEvent ProcessLeadsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/ProcessNextLead", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProcessNextLead(ByVal serverID As Byte) As Boolean
            ' The serverID byte is the only argument; the service answers with a Boolean.
            Dim results() As Object = Me.Invoke("ProcessNextLead", New Object() {serverID})
            ' A reply without a value converts to False, the same as an explicit False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginProcessNextLead(ByVal serverID As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form; collect the Boolean with EndProcessNextLead.
            Return Me.BeginInvoke("ProcessNextLead", New Object() {serverID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndProcessNextLead(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Rethrows any error, then converts the first result to Boolean.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ProcessNextLeadAsync(ByVal serverID As Byte)
            ' Forwards with no user state.
            Me.ProcessNextLeadAsync(serverID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProcessNextLeadAsync(ByVal serverID As Byte, ByVal userState As Object)
            ' Lazily creates the ProcessNextLead callback.
            If (Me.ProcessNextLeadOperationCompleted Is Nothing) Then
                Me.ProcessNextLeadOperationCompleted = AddressOf Me.OnProcessNextLeadOperationCompleted
            End If
            ' Single Byte argument in a one-element array.
            Me.InvokeAsync("ProcessNextLead", New Object() {serverID}, Me.ProcessNextLeadOperationCompleted, userState)
        End Sub
        
        Private Sub OnProcessNextLeadOperationCompleted(ByVal arg As Object)
            ' Returns when unsubscribed.
            If (Not (Me.ProcessNextLeadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike ProcessLeads, this raises a typed args object, because a Boolean result
                ' comes back.
                RaiseEvent ProcessNextLeadCompleted(Me, New ProcessNextLeadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetAppraisalForLead", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAppraisalForLead(ByVal LeadID As Long, ByVal ServerID As Byte) As String
            ' Sends LeadID and ServerID in that order and receives one string.
            Dim results() As Object = Me.Invoke("GetAppraisalForLead", New Object() {LeadID, ServerID})
            ' A Nothing reply stays Nothing through the string cast.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetAppraisalForLead(ByVal LeadID As Long, ByVal ServerID As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with the same two arguments.
            Return Me.BeginInvoke("GetAppraisalForLead", New Object() {LeadID, ServerID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAppraisalForLead(ByVal asyncResult As System.IAsyncResult) As String
            ' Returns the string or rethrows the service error.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAppraisalForLeadAsync(ByVal LeadID As Long, ByVal ServerID As Byte)
            ' Forwards with a Nothing user state.
            Me.GetAppraisalForLeadAsync(LeadID, ServerID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAppraisalForLeadAsync(ByVal LeadID As Long, ByVal ServerID As Byte, ByVal userState As Object)
            ' Lazily creates the GetAppraisalForLead callback.
            If (Me.GetAppraisalForLeadOperationCompleted Is Nothing) Then
                Me.GetAppraisalForLeadOperationCompleted = AddressOf Me.OnGetAppraisalForLeadOperationCompleted
            End If
            ' Arguments in the same order as the blocking call.
            Me.InvokeAsync("GetAppraisalForLead", New Object() {LeadID, ServerID}, Me.GetAppraisalForLeadOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAppraisalForLeadOperationCompleted(ByVal arg As Object)
            ' Skips work when nothing is subscribed.
            If (Not (Me.GetAppraisalForLeadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetAppraisalForLeadCompleted with the raw results.
                RaiseEvent GetAppraisalForLeadCompleted(Me, New GetAppraisalForLeadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/ProcessLeadDisposition", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ProcessLeadDisposition()
            ' Another parameterless, void operation. The empty array matches the method's empty
            ' parameter list, and a fault still throws.
            Me.Invoke("ProcessLeadDisposition", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        Public Function BeginProcessLeadDisposition(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with no arguments.
            Return Me.BeginInvoke("ProcessLeadDisposition", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndProcessLeadDisposition(ByVal asyncResult As System.IAsyncResult)
            ' Needed only to wait for the call and surface errors; there is no result.
            Me.EndInvoke(asyncResult)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProcessLeadDispositionAsync()
            ' Forwards with no user state.
            Me.ProcessLeadDispositionAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProcessLeadDispositionAsync(ByVal userState As Object)
            ' Lazily creates the ProcessLeadDisposition callback.
            If (Me.ProcessLeadDispositionOperationCompleted Is Nothing) Then
                Me.ProcessLeadDispositionOperationCompleted = AddressOf Me.OnProcessLeadDispositionOperationCompleted
            End If
            ' Empty argument array, as in the blocking form.
            Me.InvokeAsync("ProcessLeadDisposition", New Object(-1) {}, Me.ProcessLeadDispositionOperationCompleted, userState)
        End Sub
        
        Private Sub OnProcessLeadDispositionOperationCompleted(ByVal arg As Object)
            ' Returns when unsubscribed.
            If (Not (Me.ProcessLeadDispositionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses plain AsyncCompletedEventArgs, because there is no result.
                RaiseEvent ProcessLeadDispositionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetLeadInsight", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLeadInsight(ByVal dealerID As String, ByVal leadID As Long, ByVal serverID As Byte, ByVal leadGUID As String) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://Miveren.Globals.Leads.DataTypes/2008/04")> LeadInfo
            ' Returns the same LeadInfo type as GetLeadInfo, from four arguments. Here leadGUID is
            ' a String, while GetLeadInsightLink takes a System.Guid, so callers convert
            ' differently for the two.
            Dim results() As Object = Me.Invoke("GetLeadInsight", New Object() {dealerID, leadID, serverID, leadGUID})
            ' Nothing stays Nothing through the LeadInfo cast.
            Return CType(results(0),LeadInfo)
        End Function
        
        '''<remarks/>
        Public Function BeginGetLeadInsight(ByVal dealerID As String, ByVal leadID As Long, ByVal serverID As Byte, ByVal leadGUID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with the four arguments in declaration order.
            Return Me.BeginInvoke("GetLeadInsight", New Object() {dealerID, leadID, serverID, leadGUID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetLeadInsight(ByVal asyncResult As System.IAsyncResult) As LeadInfo
            ' Returns the LeadInfo or rethrows the service error.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LeadInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLeadInsightAsync(ByVal dealerID As String, ByVal leadID As Long, ByVal serverID As Byte, ByVal leadGUID As String)
            ' Forwards with no user state.
            Me.GetLeadInsightAsync(dealerID, leadID, serverID, leadGUID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLeadInsightAsync(ByVal dealerID As String, ByVal leadID As Long, ByVal serverID As Byte, ByVal leadGUID As String, ByVal userState As Object)
            ' Lazily creates the GetLeadInsight callback.
            If (Me.GetLeadInsightOperationCompleted Is Nothing) Then
                Me.GetLeadInsightOperationCompleted = AddressOf Me.OnGetLeadInsightOperationCompleted
            End If
            ' The same four values in the same order as the blocking call.
            Me.InvokeAsync("GetLeadInsight", New Object() {dealerID, leadID, serverID, leadGUID}, Me.GetLeadInsightOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLeadInsightOperationCompleted(ByVal arg As Object)
            ' Returns when no handler is attached.
            If (Not (Me.GetLeadInsightCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetLeadInsightCompleted with the completion data.
                RaiseEvent GetLeadInsightCompleted(Me, New GetLeadInsightCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetTaxSavings", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTaxSavings(ByVal zipCode As String, ByVal lowPrice As Decimal) As Integer
            ' Sends a ZIP code string and a Decimal price; the service replies with an Integer.
            Dim results() As Object = Me.Invoke("GetTaxSavings", New Object() {zipCode, lowPrice})
            ' A reply without a value converts to 0, which cannot be told apart from a real zero
            ' result.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Function BeginGetTaxSavings(ByVal zipCode As String, ByVal lowPrice As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with the same two arguments.
            Return Me.BeginInvoke("GetTaxSavings", New Object() {zipCode, lowPrice}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetTaxSavings(ByVal asyncResult As System.IAsyncResult) As Integer
            ' Rethrows any error, then converts the first result to Integer.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTaxSavingsAsync(ByVal zipCode As String, ByVal lowPrice As Decimal)
            ' Forwards with a Nothing user state.
            Me.GetTaxSavingsAsync(zipCode, lowPrice, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTaxSavingsAsync(ByVal zipCode As String, ByVal lowPrice As Decimal, ByVal userState As Object)
            ' Lazily creates the GetTaxSavings callback.
            If (Me.GetTaxSavingsOperationCompleted Is Nothing) Then
                Me.GetTaxSavingsOperationCompleted = AddressOf Me.OnGetTaxSavingsOperationCompleted
            End If
            ' ZIP code first, then the price, matching the parameter order.
            Me.InvokeAsync("GetTaxSavings", New Object() {zipCode, lowPrice}, Me.GetTaxSavingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTaxSavingsOperationCompleted(ByVal arg As Object)
            ' Returns when unsubscribed.
            If (Not (Me.GetTaxSavingsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetTaxSavingsCompleted with the raw results.
                RaiseEvent GetTaxSavingsCompleted(Me, New GetTaxSavingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetLeadInsightLink", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLeadInsightLink(ByVal dealerID As String, ByVal distribID As Long, ByVal leadGUID As System.Guid) As String
            ' The Guid is serialized in its text form as the third request element, after the
            ' dealer string and the Long.
            Dim results() As Object = Me.Invoke("GetLeadInsightLink", New Object() {dealerID, distribID, leadGUID})
            ' The link comes back as a string; Nothing stays Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetLeadInsightLink(ByVal dealerID As String, ByVal distribID As Long, ByVal leadGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with the same three arguments.
            Return Me.BeginInvoke("GetLeadInsightLink", New Object() {dealerID, distribID, leadGUID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetLeadInsightLink(ByVal asyncResult As System.IAsyncResult) As String
            ' Returns the string or rethrows the error.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLeadInsightLinkAsync(ByVal dealerID As String, ByVal distribID As Long, ByVal leadGUID As System.Guid)
            ' Forwards with no user state.
            Me.GetLeadInsightLinkAsync(dealerID, distribID, leadGUID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLeadInsightLinkAsync(ByVal dealerID As String, ByVal distribID As Long, ByVal leadGUID As System.Guid, ByVal userState As Object)
            ' Lazily creates the GetLeadInsightLink callback.
            If (Me.GetLeadInsightLinkOperationCompleted Is Nothing) Then
                Me.GetLeadInsightLinkOperationCompleted = AddressOf Me.OnGetLeadInsightLinkOperationCompleted
            End If
            ' The Guid value is boxed into the argument array.
            Me.InvokeAsync("GetLeadInsightLink", New Object() {dealerID, distribID, leadGUID}, Me.GetLeadInsightLinkOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLeadInsightLinkOperationCompleted(ByVal arg As Object)
            ' Skips the event when nothing listens.
            If (Not (Me.GetLeadInsightLinkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetLeadInsightLinkCompleted with the completion data.
                RaiseEvent GetLeadInsightLinkCompleted(Me, New GetLeadInsightLinkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2008/04/GetLeadTypeByLeadTypeID", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLeadTypeByLeadTypeID(ByVal LeadTypeID As Integer) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://Miveren.Globals.Leads.DataTypes/2008/04")> LeadType
            ' The Integer ID goes out; a LeadType is read back from the data-types namespace named
            ' on the return value.
            Dim results() As Object = Me.Invoke("GetLeadTypeByLeadTypeID", New Object() {LeadTypeID})
            ' Nothing stays Nothing through the LeadType cast.
            Return CType(results(0),LeadType)
        End Function
        
        '''<remarks/>
        Public Function BeginGetLeadTypeByLeadTypeID(ByVal LeadTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form with the single ID.
            Return Me.BeginInvoke("GetLeadTypeByLeadTypeID", New Object() {LeadTypeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetLeadTypeByLeadTypeID(ByVal asyncResult As System.IAsyncResult) As LeadType
            ' Returns the LeadType or rethrows the service error.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LeadType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLeadTypeByLeadTypeIDAsync(ByVal LeadTypeID As Integer)
            ' Forwards with a Nothing user state.
            Me.GetLeadTypeByLeadTypeIDAsync(LeadTypeID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLeadTypeByLeadTypeIDAsync(ByVal LeadTypeID As Integer, ByVal userState As Object)
            ' Lazily creates the GetLeadTypeByLeadTypeID callback.
            If (Me.GetLeadTypeByLeadTypeIDOperationCompleted Is Nothing) Then
                Me.GetLeadTypeByLeadTypeIDOperationCompleted = AddressOf Me.OnGetLeadTypeByLeadTypeIDOperationCompleted
            End If
            ' One Integer in a one-element argument array.
            Me.InvokeAsync("GetLeadTypeByLeadTypeID", New Object() {LeadTypeID}, Me.GetLeadTypeByLeadTypeIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLeadTypeByLeadTypeIDOperationCompleted(ByVal arg As Object)
            ' Returns when unsubscribed.
            If (Not (Me.GetLeadTypeByLeadTypeIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetLeadTypeByLeadTypeIDCompleted with the raw results.
                RaiseEvent GetLeadTypeByLeadTypeIDCompleted(Me, New GetLeadTypeByLeadTypeIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://Miveren.Globals.Leads.ServiceContracts/2013/02/SaveSurveyInfo", RequestNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", ResponseNamespace:="http://Miveren.Globals.Leads.ServiceContracts/2008/04", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveSurveyInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://Miveren.Globals.Leads.DataTypes/2013/02")> ByVal SurveyInfo As SurveyInfo) As Boolean
            ' This operation's SOAP action and its SurveyInfo parameter use namespaces different
            ' from the request wrapper's namespace, so all three attribute values must be kept as
            ' they are. A missing Boolean reply converts to False.
            Dim results() As Object = Me.Invoke("SaveSurveyInfo", New Object() {SurveyInfo})
            ' False can mean either that the service rejected the survey or that it sent no value.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginSaveSurveyInfo(ByVal SurveyInfo As SurveyInfo, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form; collect the Boolean with EndSaveSurveyInfo.
            Return Me.BeginInvoke("SaveSurveyInfo", New Object() {SurveyInfo}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSaveSurveyInfo(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Rethrows any save error, then converts the first result.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveSurveyInfoAsync(ByVal SurveyInfo As SurveyInfo)
            ' Forwards with no user state.
            Me.SaveSurveyInfoAsync(SurveyInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveSurveyInfoAsync(ByVal SurveyInfo As SurveyInfo, ByVal userState As Object)
            ' Lazily creates the SaveSurveyInfo callback.
            If (Me.SaveSurveyInfoOperationCompleted Is Nothing) Then
                Me.SaveSurveyInfoOperationCompleted = AddressOf Me.OnSaveSurveyInfoOperationCompleted
            End If
            ' The SurveyInfo reference is the single argument.
            Me.InvokeAsync("SaveSurveyInfo", New Object() {SurveyInfo}, Me.SaveSurveyInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveSurveyInfoOperationCompleted(ByVal arg As Object)
            ' Returns when no handler is attached.
            If (Not (Me.SaveSurveyInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises SaveSurveyInfoCompleted with the completion data.
                RaiseEvent SaveSurveyInfoCompleted(Me, New SaveSurveyInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending event-based call whose user state matches the one passed. That
            ' call's Completed event then reports Cancelled instead of a result. Calls started
            ' with a Nothing state are matched only by passing Nothing.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a local development server by checking for host
        ''' localhost on a port of 1024 or higher. Both the constructor and the Url setter use this
        ''' decision.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Uses Is, a reference comparison, so only Nothing or the String.Empty instance itself
            ' returns False before parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed string, so such a URL
            ' fails here and is never treated as local.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other host or port falls through to False, leaving credentials as the base
            ' class set them.
            Return false
        End Function
    End Class
    
End Namespace

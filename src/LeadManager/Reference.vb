' Declares XML-serializable data types for a lead web service and result wrappers for its
' asynchronous calls. LeadInfo roots a tree of single ConsumerInfo, TransDetails, Appt, TradeInfo,
' VehicleDesired and FinanceInfo objects plus arrays of comments, preferences, distributions,
' custom parameters and app logs. TradeView, CustomParam, the DeliveryCustomParam chain, LeadType
' and the survey types sit outside that tree. Each data property just reads or writes one private
' field, so the LeadID and ServerID copies in child objects are never synced with the parent. Each
' completion class rethrows a stored error or cancellation, then converts element zero of its
' results array.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LeadManager

        ''' <summary>
        ''' Root of the lead object tree. XmlSerializer turns each public read/write property into a
        ''' child element named exactly like the property, so mixed casing such as leadGuid,
        ''' consumerInfo and tradeInfo beside LeadID and ServerID is part of the XML contract, and
        ''' renaming a property changes what is sent and received. XmlType ties the type to the XML
        ''' namespace given above, which has to agree with the schema of the service for incoming
        ''' XML to bind. Serializable also opens the type to runtime serialization, where private
        ''' field names such as leadIDField become part of the stored form.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class LeadInfo

            ''' <summary>
            ''' Long rather than Integer, so lead IDs past 2,147,483,647 still fit. Many child types
            ''' carry their own LeadID copy, and setting this field does not touch them, so a caller
            ''' that renumbers a lead must update each child as well.
            ''' </summary>
            Private leadIDField As Long

            ''' <summary>
            ''' Byte, range 0 to 255. With Option Strict Off an Integer can be assigned without a
            ''' cast, but a value such as 300 then throws OverflowException at run time rather than
            ''' wrapping around.
            ''' </summary>
            Private serverIDField As Byte

            ''' <summary>
            ''' Guid is a value type and XmlSerializer writes value-type properties unconditionally,
            ''' so this element appears even when the lead never received a Guid. TransDetails has
            ''' its own LeadGuid, and nothing in this class keeps the two equal.
            ''' </summary>
            Private leadGuidField As System.Guid

            ''' <summary>
            ''' Reference fields like this one start as Nothing. XmlSerializer leaves a null object
            ''' property out of the XML, so a lead built without consumer data is sent with no
            ''' consumerInfo element rather than an empty one.
            ''' </summary>
            Private consumerInfoField As ConsumerInfo

            ''' <summary>
            ''' Exposed through the property leadTransaction, so the XML element is named
            ''' leadTransaction even though the type is TransDetails.
            ''' </summary>
            Private leadTransactionField As TransDetails

            ''' <summary>
            ''' Exposed through a property also named Appt. Inside LeadInfo an unqualified Appt
            ''' therefore means the property, so write LeadManager.Appt where the class itself is
            ''' meant, for example when declaring a local variable.
            ''' </summary>
            Private apptField As Appt

            ''' <summary>
            ''' Arrays are reference types, so the setter keeps the array object handed in. Changing
            ''' an element afterwards changes this lead too, while ReDim on the variable of the
            ''' caller creates a new array that this field never sees; assign it again through the
            ''' property.
            ''' </summary>
            Private consumerCommentsField() As ConsumerComment

            ''' <summary>
            ''' TradeInfo nests TradeInfoSupplied plus Equipment, TradePrice and Condition arrays,
            ''' making it the deepest branch under LeadInfo.
            ''' </summary>
            Private tradeInfoField As TradeInfo

            ''' <summary>
            ''' Each ConsumerPreference pairs an Integer PrefID with a Byte PrefValue, so preference
            ''' values are limited to 0 through 255.
            ''' </summary>
            Private consumerPreferencesField() As ConsumerPreference

            ''' <summary>
            ''' VehicleDesired holds numeric car type, color and style IDs and nests
            ''' VehicleDesiredSupplied for the free-text description of the same vehicle.
            ''' </summary>
            Private vehDesiredField As VehicleDesired

            ''' <summary>
            ''' One LeadDistribution per receiver. Array order is kept as given; nothing here sorts
            ''' entries or rejects two entries with the same DistribID.
            ''' </summary>
            Private distributionsField() As LeadDistribution

            ''' <summary>
            ''' FinanceInfo owns the Finance rows; leaving this Nothing drops the whole finance
            ''' branch from the serialized lead.
            ''' </summary>
            Private financeInfoField As FinanceInfo

            ''' <summary>
            ''' CustomParamInfo entries are lead-scoped through LeadID plus ServerID and nest a
            ''' CustomParamService. They are a different class from DeliveryCustomParamInfo, which
            ''' is keyed by TransID instead, so values move between the two only by copying field by
            ''' field.
            ''' </summary>
            Private customParamsField() As CustomParamInfo

            ''' <summary>
            ''' LeadAppLog entries each hold an appVerID with the start and end times of one
            ''' application session.
            ''' </summary>
            Private leadAppLogsField() As LeadAppLog

            Public Property LeadID() As Long
                Get
                    Return Me.leadIDField
                End Get
                Set
                    Me.leadIDField = value
                End Set
            End Property

            Public Property ServerID() As Byte
                Get
                    Return Me.serverIDField
                End Get
                Set
                    Me.serverIDField = value
                End Set
            End Property

            ''' <summary>
            ''' Lower-case property name, so the XML element is leadGuid while its neighbours
            ''' serialize as LeadID and ServerID; XML element matching is case-sensitive, so the
            ''' spelling must stay as it is.
            ''' </summary>
            Public Property leadGuid() As System.Guid
                Get
                    Return Me.leadGuidField
                End Get
                Set
                    Me.leadGuidField = value
                End Set
            End Property

            Public Property consumerInfo() As ConsumerInfo
                Get
                    Return Me.consumerInfoField
                End Get
                Set
                    Me.consumerInfoField = value
                End Set
            End Property

            ''' <summary>
            ''' The property name, not the TransDetails type name, decides the element name
            ''' leadTransaction.
            ''' </summary>
            Public Property leadTransaction() As TransDetails
                Get
                    Return Me.leadTransactionField
                End Get
                Set
                    Me.leadTransactionField = value
                End Set
            End Property

            Public Property Appt() As Appt
                Get
                    Return Me.apptField
                End Get
                Set
                    Me.apptField = value
                End Set
            End Property

            ''' <summary>
            ''' The getter returns the live array, not a copy, so an element edited through it
            ''' changes this lead directly.
            ''' </summary>
            Public Property ConsumerComments() As ConsumerComment()
                Get
                    Return Me.consumerCommentsField
                End Get
                Set
                    Me.consumerCommentsField = value
                End Set
            End Property

            Public Property tradeInfo() As TradeInfo
                Get
                    Return Me.tradeInfoField
                End Get
                Set
                    Me.tradeInfoField = value
                End Set
            End Property

            Public Property ConsumerPreferences() As ConsumerPreference()
                Get
                    Return Me.consumerPreferencesField
                End Get
                Set
                    Me.consumerPreferencesField = value
                End Set
            End Property

            Public Property VehDesired() As VehicleDesired
                Get
                    Return Me.vehDesiredField
                End Get
                Set
                    Me.vehDesiredField = value
                End Set
            End Property

            Public Property Distributions() As LeadDistribution()
                Get
                    Return Me.distributionsField
                End Get
                Set
                    Me.distributionsField = value
                End Set
            End Property

            Public Property financeInfo() As FinanceInfo
                Get
                    Return Me.financeInfoField
                End Get
                Set
                    Me.financeInfoField = value
                End Set
            End Property

            Public Property CustomParams() As CustomParamInfo()
                Get
                    Return Me.customParamsField
                End Get
                Set
                    Me.customParamsField = value
                End Set
            End Property

            Public Property LeadAppLogs() As LeadAppLog()
                Get
                    Return Me.leadAppLogsField
                End Get
                Set
                    Me.leadAppLogsField = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Main contact details for the consumer. Address lines and phone numbers are not here but
        ''' in OptionalInfo, which stays Nothing until assigned, so code reading
        ''' OptionalInfo.PhoneNum1 must check for Nothing first.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class ConsumerInfo

            Private cityField As String

            Private emailAddressField As String

            Private firstNameField As String

            Private lastNameField As String

            ''' <summary>
            ''' Copy of the ID of the owning lead; nothing in this type checks that it equals
            ''' LeadInfo.LeadID.
            ''' </summary>
            Private leadIDField As Long

            Private serverIDField As Byte

            Private stateField As String

            ''' <summary>
            ''' Date defaults to DateTime.MinValue. Because value-type properties are always
            ''' serialized, a ConsumerInfo whose LastChanged was never set is still sent carrying
            ''' that minimum date.
            ''' </summary>
            Private lastChangedField As Date

            ''' <summary>
            ''' Integer, so only digit-only postal codes up to 2,147,483,647 can be held here;
            ''' TradeView keeps its zip as a String instead.
            ''' </summary>
            Private zipField As Integer

            ''' <summary>
            ''' Nested secondary contact record; this reference is its only link, so assigning a new
            ''' object replaces the previous optional data entirely.
            ''' </summary>
            Private optionalInfoField As ConsumerInfoOptional

            Public Property City() As String
                Get
                    Return Me.cityField
                End Get
                Set
                    Me.cityField = value
                End Set
            End Property

            Public Property EmailAddress() As String
                Get
                    Return Me.emailAddressField
                End Get
                Set
                    Me.emailAddressField = value
                End Set
            End Property

            Public Property FirstName() As String
                Get
                    Return Me.firstNameField
                End Get
                Set
                    Me.firstNameField = value
                End Set
            End Property

            Public Property LastName() As String
                Get
                    Return Me.lastNameField
                End Get
                Set
                    Me.lastNameField = value
                End Set
            End Property

            Public Property LeadID() As Long
                Get
                    Return Me.leadIDField
                End Get
                Set
                    Me.leadIDField = value
                End Set
            End Property

            Public Property ServerID() As Byte
                Get
                    Return Me.serverIDField
                End Get
                Set
                    Me.serverIDField = value
                End Set
            End Property

            Public Property State() As String
                Get
                    Return Me.stateField
                End Get
                Set
                    Me.stateField = value
                End Set
            End Property

            Public Property LastChanged() As Date
                Get
                    Return Me.lastChangedField
                End Get
                Set
                    Me.lastChangedField = value
                End Set
            End Property

            Public Property Zip() As Integer
                Get
                    Return Me.zipField
                End Get
                Set
                    Me.zipField = value
                End Set
            End Property

            Public Property OptionalInfo() As ConsumerInfoOptional
                Get
                    Return Me.optionalInfoField
                End Get
                Set
                    Me.optionalInfoField = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Secondary contact fields for a consumer. It carries its own LeadID, ServerID and
        ''' LastChanged copies, set independently of the ConsumerInfo that references it.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class ConsumerInfoOptional

            Private address1Field As String

            Private address2Field As String

            ''' <summary>
            ''' Integer code; this type stores only the number and holds no lookup for what it
            ''' denotes.
            ''' </summary>
            Private buyTimeIDField As Integer

            Private leadIDField As Long

            ''' <summary>
            ''' Extensions are kept as text, so leading zeros or non-digit characters survive, while
            ''' the main numbers below are Long values.
            ''' </summary>
            Private phoneExt1Field As String

            Private phoneExt2Field As String

            ''' <summary>
            ''' Long because ten-digit numbers overflow Integer: 9999999999 is far above the Integer
            ''' maximum of 2147483647. A number stored this way keeps no formatting such as dashes
            ''' or parentheses.
            ''' </summary>
            Private phoneNum1Field As Long

            Private phoneNum2Field As Long

            Private serverIDField As Byte

            Private lastChangedField As Date

            Public Property Address1() As String
                Get
                    Return Me.address1Field
                End Get
                Set
                    Me.address1Field = value
                End Set
            End Property

            Public Property Address2() As String
                Get
                    Return Me.address2Field
                End Get
                Set
                    Me.address2Field = value
                End Set
            End Property

            Public Property BuyTimeID() As Integer
                Get
                    Return Me.buyTimeIDField
                End Get
                Set
                    Me.buyTimeIDField = value
                End Set
            End Property

            Public Property LeadID() As Long
                Get
                    Return Me.leadIDField
                End Get
                Set
                    Me.leadIDField = value
                End Set
            End Property

            Public Property PhoneExt1() As String
                Get
                    Return Me.phoneExt1Field
                End Get
                Set
                    Me.phoneExt1Field = value
                End Set
            End Property

            Public Property PhoneExt2() As String
                Get
                    Return Me.phoneExt2Field
                End Get
                Set
                    Me.phoneExt2Field = value
                End Set
            End Property

            Public Property PhoneNum1() As Long
                Get
                    Return Me.phoneNum1Field
                End Get
                Set
                    Me.phoneNum1Field = value
                End Set
            End Property

            Public Property PhoneNum2() As Long
                Get
                    Return Me.phoneNum2Field
                End Get
                Set
                    Me.phoneNum2Field = value
                End Set
            End Property

            Public Property ServerID() As Byte
                Get
                    Return Me.serverIDField
                End Get
                Set
                    Me.serverIDField = value
                End Set
            End Property

            Public Property LastChanged() As Date
                Get
                    Return Me.lastChangedField
                End Get
                Set
                    Me.lastChangedField = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' One answered survey question. Its XmlType namespace differs from that of the lead types,
        ''' so its elements are qualified differently in XML, and moving it to another namespace
        ''' would change that qualification.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2013/02"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class SurveyQuestion

            ''' <summary>
            ''' Short, range -32768 to 32767; SurveyInfo.SurveyID uses the same type, so a question
            ''' can be compared with its header without conversion.
            ''' </summary>
            Private surveyIDField As Short

            Private questionIDField As Integer

            ''' <summary>
            ''' AnswerID is the numeric choice for the QuestionID; any free-form text goes in
            ''' Comment instead.
            ''' </summary>
            Private answerIDField As Integer

            Private commentField As String

            Public Property SurveyID() As Short
                Get
                    Return Me.surveyIDField
                End Get
                Set
                    Me.surveyIDField = value
                End Set
            End Property

            Public Property QuestionID() As Integer
                Get
                    Return Me.questionIDField
                End Get
                Set
                    Me.questionIDField = value
                End Set
            End Property

            Public Property AnswerID() As Integer
                Get
                    Return Me.answerIDField
                End Get
                Set
                    Me.answerIDField = value
                End Set
            End Property

            Public Property Comment() As String
                Get
                    Return Me.commentField
                End Get
                Set
                    Me.commentField = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Survey header for a lead with its list of questions. Each SurveyQuestion repeats the
        ''' SurveyID rather than pointing back to this object, so the caller has to set both IDs
        ''' consistently.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2013/02"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class SurveyInfo

            Private surveyIDField As Short

            ''' <summary>
            ''' Links the survey to a lead by number only; no LeadInfo object is referenced.
            ''' </summary>
            Private leadIDField As Long

            Private surveyCommentField As String

            Private repNameField As String

            Private surveyQuestionsField() As SurveyQuestion

            ''' <summary>
            ''' Dealer identifier held as a String, unlike the Integer ReceiverID on
            ''' LeadDistribution.
            ''' </summary>
            Private dealerIDField As String

            Public Property SurveyID() As Short
                Get
                    Return Me.surveyIDField
                End Get
                Set
                    Me.surveyIDField = value
                End Set
            End Property

            Public Property LeadID() As Long
                Get
                    Return Me.leadIDField
                End Get
                Set
                    Me.leadIDField = value
                End Set
            End Property

            Public Property SurveyComment() As String
                Get
                    Return Me.surveyCommentField
                End Get
                Set
                    Me.surveyCommentField = value
                End Set
            End Property

            ''' <summary>
            ''' Lower-case property, so the element is repName, beside the capitalized
            ''' SurveyComment.
            ''' </summary>
            Public Property repName() As String
                Get
                    Return Me.repNameField
                End Get
                Set
                    Me.repNameField = value
                End Set
            End Property

            Public Property SurveyQuestions() As SurveyQuestion()
                Get
                    Return Me.surveyQuestionsField
                End Get
                Set
                    Me.surveyQuestionsField = value
                End Set
            End Property

            ''' <summary>
            ''' Also lower-case, giving the element name dealerID.
            ''' </summary>
            Public Property dealerID() As String
                Get
                    Return Me.dealerIDField
                End Get
                Set
                    Me.dealerIDField = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Describes one lead type: description, Integer ID, source, rule text and a change date. A
        ''' single instance is the result of the GetLeadTypeByLeadTypeID call, and
        ''' TransDetails.LeadTypeID is an Integer of the same width.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class LeadType

            Private leadTypeDescField As String

            Private leadTypeIDField As Integer

            ''' <summary>
            ''' Spelled waschanged in lower case, so this element does not match the WasChanged
            ''' elements of other types; XML names are case-sensitive.
            ''' </summary>
            Private waschangedField As Date

            Private leadSourceField As String

            ''' <summary>
            ''' Rule text is stored as an opaque String; this class neither parses nor checks it.
            ''' </summary>
            Private leadTypeRuleField As String

            Public Property leadTypeDesc() As String
                Get
                    Return Me.leadTypeDescField
                End Get
                Set
                    Me.leadTypeDescField = value
                End Set
            End Property

            Public Property leadTypeID() As Integer
                Get
                    Return Me.leadTypeIDField
                End Get
                Set
                    Me.leadTypeIDField = value
                End Set
            End Property

            Public Property waschanged() As Date
                Get
                    Return Me.waschangedField
                End Get
                Set
                    Me.waschangedField = value
                End Set
            End Property

            Public Property leadSource() As String
                Get
                    Return Me.leadSourceField
                End Get
                Set
                    Me.leadSourceField = value
                End Set
            End Property

            Public Property leadTypeRule() As String
                Get
                    Return Me.leadTypeRuleField
                End Get
                Set
                    Me.leadTypeRuleField = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Value of one delivery parameter for a transaction. Unlike CustomParamInfo it has no
        ''' LeadID or ServerID and is keyed by ParamID together with TransID.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2010/04"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class DeliveryCustomParamInfo

            Private wasChangedField As Date

            ''' <summary>
            ''' Short here but Integer on DeliveryCustomParamService and CustomParam. Copying an
            ''' Integer such as 40000 into this field is accepted under Option Strict Off but throws
            ''' OverflowException at run time, since Short stops at 32767.
            ''' </summary>
            Private paramIDField As Short

            Private paramValueField As String

            ''' <summary>
            ''' Decimal, the same type as TradeView.transid, so IDs pass between the two without
            ''' rounding.
            ''' </summary>
            Private transIDField As Decimal

            Public Property WasChanged() As Date
                Get
                    Return Me.wasChangedField
                End Get
                Set
                    Me.wasChangedField = value
                End Set
            End Property

            Public Property ParamID() As Short
                Get
                    Return Me.paramIDField
                End Get
                Set
                    Me.paramIDField = value
                End Set
            End Property

            Public Property ParamValue() As String
                Get
                    Return Me.paramValueField
                End Get
                Set
                    Me.paramValueField = value
                End Set
            End Property

            Public Property TransID() As Decimal
                Get
                    Return Me.transIDField
                End Get
                Set
                    Me.transIDField = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Binds a parameter to a service type with a MapTo target and a read-only flag, and nests
        ''' the current value of the parameter as a DeliveryCustomParamInfo. Arrays of this type are
        ''' the result of GetVYTCustomParamServicesByLeadID.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2010/04"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class DeliveryCustomParamService

            Private paramIDField As Integer

            Private serviceTypeIDField As Integer

            ''' <summary>
            ''' MapTo is free text with no validation in this class.
            ''' </summary>
            Private mapToField As String

            ''' <summary>
            ''' Boolean defaults to False and is always written, so a service whose flag was never
            ''' set arrives as False rather than absent.
            ''' </summary>
            Private readOnlyControlField As Boolean

            ''' <summary>
            ''' Nested value object, Nothing until assigned. Inside this class the name
            ''' CustomParamInfo refers to the property below, not to the separate CustomParamInfo
            ''' class, so qualify as LeadManager.CustomParamInfo when the class is meant.
            ''' </summary>
            Private customParamInfoField As DeliveryCustomParamInfo

            Private wasChangedField As Date

            Public Property ParamID() As Integer
                Get
                    Return Me.paramIDField
                End Get
                Set
                    Me.paramIDField = value
                End Set
            End Property

            Public Property ServiceTypeID() As Integer
                Get
                    Return Me.serviceTypeIDField
                End Get
                Set
                    Me.serviceTypeIDField = value
                End Set
            End Property

            Public Property MapTo() As String
                Get
                    Return Me.mapToField
                End Get
                Set
                    Me.mapToField = value
                End Set
            End Property

            Public Property ReadOnlyControl() As Boolean
                Get
                    Return Me.readOnlyControlField
                End Get
                Set
                    Me.readOnlyControlField = value
                End Set
            End Property

            Public Property CustomParamInfo() As DeliveryCustomParamInfo
                Get
                    Return Me.customParamInfoField
                End Get
                Set
                    Me.customParamInfoField = value
                End Set
            End Property

            Public Property WasChanged() As Date
                Get
                    Return Me.wasChangedField
                End Get
                Set
                    Me.wasChangedField = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Top of a three-level chain: DeliveryCustomParam holds a DeliveryCustomParamService in
        ''' oCustomParamService, which in turn holds a DeliveryCustomParamInfo. Arrays of this type
        ''' are the GetVYTCustomParamByVYTID result.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2010/04"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class DeliveryCustomParam

            ''' <summary>
            ''' String key named VYTID, stored as given without trimming or case folding.
            ''' </summary>
            Private vYTIDField As String

            Private paramDescField As String

            Private paramIDField As Short

            Private paramNameField As String

            ''' <summary>
            ''' Short here while the nested service keeps ServiceTypeID as an Integer, so copying a
            ''' value above 32767 from the service into this field overflows.
            ''' </summary>
            Private serviceTypeIDField As Short

            Private wasChangedField As Date

            ''' <summary>
            ''' The o prefix stays because the property name oCustomParamService is also the XML
            ''' element name.
            ''' </summary>
            Private oCustomParamServiceField As DeliveryCustomParamService

            Public Property VYTID() As String
                Get
                    Return Me.vYTIDField
                End Get
                Set
                    Me.vYTIDField = value
                End Set
            End Property

            Public Property ParamDesc() As String
                Get
                    Return Me.paramDescField
                End Get
                Set
                    Me.paramDescField = value
                End Set
            End Property

            Public Property ParamID() As Short
                Get
                    Return Me.paramIDField
                End Get
                Set
                    Me.paramIDField = value
                End Set
            End Property

            Public Property ParamName() As String
                Get
                    Return Me.paramNameField
                End Get
                Set
                    Me.paramNameField = value
                End Set
            End Property

            Public Property ServiceTypeID() As Short
                Get
                    Return Me.serviceTypeIDField
                End Get
                Set
                    Me.serviceTypeIDField = value
                End Set
            End Property

            Public Property WasChanged() As Date
                Get
                    Return Me.wasChangedField
                End Get
                Set
                    Me.wasChangedField = value
                End Set
            End Property

            Public Property oCustomParamService() As DeliveryCustomParamService
                Get
                    Return Me.oCustomParamServiceField
                End Get
                Set
                    Me.oCustomParamServiceField = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Parameter definition scoped to a dealer code and a profile. Arrays of it are returned by
        ''' both the GetCustomParamByDealerCD and GetCustomParamByProfileID calls; the object itself
        ''' does not record which lookup produced it.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2010/04"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class CustomParam

            Private dealerCDField As String

            Private paramDescField As String

            ''' <summary>
            ''' Integer, matching CustomParamService.ParamID and CustomParamInfo.ParamID, so these
            ''' IDs can be compared directly.
            ''' </summary>
            Private paramIDField As Integer

            Private paramNameField As String

            Private profileIDField As Integer

            Private wasChangedField As Date

            Public Property DealerCD() As String
                Get
                    Return Me.dealerCDField
                End Get
                Set
                    Me.dealerCDField = value
                End Set
            End Property

            Public Property ParamDesc() As String
                Get
                    Return Me.paramDescField
                End Get
                Set
                    Me.paramDescField = value
                End Set
            End Property

            Public Property ParamID() As Integer
                Get
                    Return Me.paramIDField
                End Get
                Set
                    Me.paramIDField = value
                End Set
            End Property

            Public Property ParamName() As String
                Get
                    Return Me.paramNameField
                End Get
                Set
                    Me.paramNameField = value
                End Set
            End Property

            Public Property ProfileID() As Integer
                Get
                    Return Me.profileIDField
                End Get
                Set
                    Me.profileIDField = value
                End Set
            End Property

            Public Property WasChanged() As Date
                Get
                    Return Me.wasChangedField
                End Get
                Set
                    Me.wasChangedField = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Flat trade record: vehicle data, pricing components, status flags, contact details and
        ''' five question answers all sit on one object with no nested types. Arrays of it are the
        ''' GetTradeViews result. Unlike the lead tree it stores year, miles, zip and phones as
        ''' strings, and it performs no arithmetic, so derived values such as finalprice are only as
        ''' current as whoever last set them.
        ''' </summary>
        <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
         System.SerializableAttribute(),  _
         System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.ComponentModel.DesignerCategoryAttribute("code")>  _
        Public Class TradeView

            ''' <summary>
            ''' Plain dealer code; origdealercode further down is a separate string, and nothing
            ''' here keeps the two equal or different.
            ''' </summary>
            Private dealercodeField As String

            ''' <summary>
            ''' Decimal transaction ID, the same type as DeliveryCustomParamInfo.TransID.
            ''' </summary>
            Private transidField As Decimal

            Private transnoField As String

            ''' <summary>
            ''' vinorig and vin are independent strings; setting one does not update the other.
            ''' </summary>
            Private vinorigField As String

            ''' <summary>
            ''' Year is text here, so comparing it with the Integer VehicleYear or LeadYear of other
            ''' types needs a parse that fails on blank or non-numeric input.
            ''' </summary>
            Private yearField As String

            Private makeField As String

            Private modelField As String

            Private styleField As String

            Private colorField As String

            Private vehtypeField As String

            Private bbgroupField As String

            Private bbuvcField As String

            ''' <summary>
            ''' Mileage as text, unlike the Integer TradeInfo.Mileage; convert explicitly before
            ''' doing arithmetic with it.
            ''' </summary>
            Private milesField As String

            ''' <summary>
            ''' Prices are Decimal, which keeps base-10 amounts exact: 0.1 plus 0.2 equals 0.3
            ''' exactly in Decimal, whereas in Double it does not.
            ''' </summary>
            Private halpriceField As Decimal

            Private basepriceField As Decimal

            Private lowerpriceField As Decimal

            Private higherpriceField As Decimal

            Private addsField As Decimal

            Private deductsField As Decimal

            Private otherdeduct1Field As Decimal

            Private priceField As Decimal

            Private pricedbyField As String

            ''' <summary>
            ''' Several Boolean flags have a companion Date: printed with printeddate, leadsent with
            ''' leadsentdate, certifsent with certifsentdate. Each half is set independently, so a
            ''' True flag can sit next to DateTime.MinValue.
            ''' </summary>
            Private printedField As Boolean

            ''' <summary>
            ''' Certificate number stored as Decimal, so it can hold whole numbers far beyond the
            ''' Long range as well as fractional values.
            ''' </summary>
            Private certifnoField As Decimal

            Private processedField As Boolean

            Private priceddateField As Date

            ''' <summary>
            ''' kickout is Boolean, yet kickout2 further down is a Byte, so the second can carry 256
            ''' distinct values from 0 to 255.
            ''' </summary>
            Private kickoutField As Boolean

            Private kickformField As String

            Private kickmsgField As String

            Private createddateField As Date

            Private printeddateField As Date

            Private expiresField As Date

            Private leadsentField As Boolean

            Private leadsentdateField As Date

            Private certifsentField As Boolean

            Private certifsentdateField As Date

            Private browserField As String

            Private nameField As String

            Private lastnameField As String

            ''' <summary>
            ''' Phone numbers here are strings, unlike the Long PhoneNum fields of
            ''' ConsumerInfoOptional; moving a value across needs the punctuation removed and a Long
            ''' conversion.
            ''' </summary>
            Private phoneField As String

            Private phoneextField As String

            Private phone1Field As String

            Private phone1extField As String

            Private staddressField As String

            Private cityField As String

            Private stateField As String

            Private zipField As String

            Private emailField As String

            ''' <summary>
            ''' Five fixed answer slots instead of an array; a sixth answer would need a new field
            ''' and property, which also changes the XML shape.
            ''' </summary>
            Private question1Field As String

            Private question2Field As String

            Private question3Field As String

            Private question4Field As String

            Private question5Field As String

            ''' <summary>
            ''' The new* fields describe the wanted vehicle as text, parallel to the
            ''' VehicleDesiredSupplied record in the lead tree; no code links the two.
            ''' </summary>
            Private newyearField As String

            Private newmakeField As String

            Private newmodelField As String

            Private newstyleField As String

            Private newcolorField As String

            Private contactmeField As Boolean

            Private rowguidField As System.Guid

            Private addleadField As String

            Private leadresponseField As String

            ''' <summary>
            ''' Short counter, so it tops out at 32767; incrementing past that throws
            ''' OverflowException under the default Visual Basic overflow checks.
            ''' </summary>
            Private posttriesField As Short

            Private bbpriceField As Decimal

            ''' <summary>
            ''' halfactor is a String while intellipricefactor is Decimal; using halfactor in
            ''' arithmetic needs a conversion that throws on non-numeric text.
            ''' </summary>
            Private halfactorField As String

            ''' <summary>
            ''' Deduction components are separate Decimal values. Nothing here sums them:
            ''' finalprice, lowpricerange and highpricerange are stored values and do not change
            ''' when a deduction is edited.
            ''' </summary>
            Private deducttransmissionField As Decimal

            Private deductmileageField As Decimal

            Private intellipricefactorField As Decimal

            Private deducttimingField As Decimal

            Private deductdamageField As Decimal

            Private deductauctionfeestranspField As Decimal

            Private deductdealerprofitField As Decimal

            Private finalpriceField As Decimal

            Private lowpricerangeField As Decimal

            Private highpricerangeField As Decimal

            Private adjustbbavgField As Decimal

            Private halbasepriceField As Decimal

            Private halregionaladjField As Decimal

            ''' <summary>
            ''' Byte status paired with the invalidmsg string below; the two are set independently.
            ''' </summary>
            Private invalidstatusField As Byte

            Private kickout2Field As Byte

            Private newinteriorcolorField As String

            Private invalidmsgField As String

            ''' <summary>
            ''' Free-text error message carried as data; this class never throws it.
            ''' </summary>
            Private sqlerrormsgField As String

            ''' <summary>
            ''' Short rather than Boolean, so it can hold more than two states.
            ''' </summary>
            Private checkemailField As Short

            Private distributionstatusField As Byte

            ''' <summary>
            ''' Integer distance, the same type as LeadDistribution.MilesFromDealer.
            ''' </summary>
            Private milesfromdealerField As Integer

            ''' <summary>
            ''' Language flag as a Boolean, whereas TransDetails records language as the Integer
            ''' LangID.
            ''' </summary>
            Private spanishField As Boolean

            Private origdealercodeField As String

            Private seriesField As String

            Private engineField As String

            Private vinField As String

            Private liteversionField As Boolean

            Private badphoneField As Boolean

            Private timeframeField As String

            Private newvehicleidField As String

            Private leadstatusField As Short

            ''' <summary>
            ''' sqlr1upd and sqlr2upd are two separate Boolean flags with no relation enforced
            ''' between them.
            ''' </summary>
            Private sqlr1updField As Boolean

            Private sqlr2updField As Boolean

            Private locationidField As String

            ''' <summary>
            ''' Byte, so values run 0 to 255; its property is named VersionId with capitals, unlike
            ''' the lower-case properties around it, and that spelling sets the element name.
            ''' </summary>
            Private versionIdField As Byte

            Private curURLField As String

            ''' <summary>
            ''' Byte here but Integer on VehicleDesired.CarTypeID; an ID above 255 fits there and
            ''' overflows here.
            ''' </summary>
            Private cartypeField As Byte

            Private promomsgField As Integer

            ''' <summary>
            ''' Property LeadDisposition is capitalized, so its element name differs in case from
            ''' the lower-case neighbours.
            ''' </summary>
            Private leadDispositionField As String

            Private leadsavedField As Boolean

            Public Property dealercode() As String
                Get
                    Return Me.dealercodeField
                End Get
                Set
                    Me.dealercodeField = value
                End Set
            End Property

            Public Property transid() As Decimal
                Get
                    Return Me.transidField
                End Get
                Set
                    Me.transidField = value
                End Set
            End Property

            Public Property transno() As String
                Get
                    Return Me.transnoField
                End Get
                Set
                    Me.transnoField = value
                End Set
            End Property

            Public Property vinorig() As String
                Get
                    Return Me.vinorigField
                End Get
                Set
                    Me.vinorigField = value
                End Set
            End Property

            ''' <summary>
            ''' A property named year is allowed even though Year is also a Visual Basic date
            ''' function; inside this class an unqualified year means the property, so call
            ''' DateAndTime.Year explicitly when the function is needed.
            ''' </summary>
            Public Property year() As String
                Get
                    Return Me.yearField
                End Get
                Set
                    Me.yearField = value
                End Set
            End Property

            Public Property make() As String
                Get
                    Return Me.makeField
                End Get
                Set
                    Me.makeField = value
                End Set
            End Property

            Public Property model() As String
                Get
                    Return Me.modelField
                End Get
                Set
                    Me.modelField = value
                End Set
            End Property

            Public Property style() As String
                Get
                    Return Me.styleField
                End Get
                Set
                    Me.styleField = value
                End Set
            End Property

            Public Property color() As String
                Get
                    Return Me.colorField
                End Get
                Set
                    Me.colorField = value
                End Set
            End Property

            Public Property vehtype() As String
                Get
                    Return Me.vehtypeField
                End Get
                Set
                    Me.vehtypeField = value
                End Set
            End Property

            Public Property bbgroup() As String
                Get
                    Return Me.bbgroupField
                End Get
                Set
                    Me.bbgroupField = value
                End Set
            End Property

            Public Property bbuvc() As String
                Get
                    Return Me.bbuvcField
                End Get
                Set
                    Me.bbuvcField = value
                End Set
            End Property

            Public Property miles() As String
                Get
                    Return Me.milesField
                End Get
                Set
                    Me.milesField = value
                End Set
            End Property

            Public Property halprice() As Decimal
                Get
                    Return Me.halpriceField
                End Get
                Set
                    Me.halpriceField = value
                End Set
            End Property

            Public Property baseprice() As Decimal
                Get
                    Return Me.basepriceField
                End Get
                Set
                    Me.basepriceField = value
                End Set
            End Property

            Public Property lowerprice() As Decimal
                Get
                    Return Me.lowerpriceField
                End Get
                Set
                    Me.lowerpriceField = value
                End Set
            End Property

            Public Property higherprice() As Decimal
                Get
                    Return Me.higherpriceField
                End Get
                Set
                    Me.higherpriceField = value
                End Set
            End Property

            Public Property adds() As Decimal
                Get
                    Return Me.addsField
                End Get
                Set
                    Me.addsField = value
                End Set
            End Property

            Public Property deducts() As Decimal
                Get
                    Return Me.deductsField
                End Get
                Set
                    Me.deductsField = value
                End Set
            End Property

            Public Property otherdeduct1() As Decimal
                Get
                    Return Me.otherdeduct1Field
                End Get
                Set
                    Me.otherdeduct1Field = value
                End Set
            End Property

            Public Property price() As Decimal
                Get
                    Return Me.priceField
                End Get
                Set
                    Me.priceField = value
                End Set
            End Property

            Public Property pricedby() As String
                Get
                    Return Me.pricedbyField
                End Get
                Set
                    Me.pricedbyField = value
                End Set
            End Property

            Public Property printed() As Boolean
                Get
                    Return Me.printedField
                End Get
                Set
                    Me.printedField = value
                End Set
            End Property

            Public Property certifno() As Decimal
                Get
                    Return Me.certifnoField
                End Get
                Set
                    Me.certifnoField = value
                End Set
            End Property

            Public Property processed() As Boolean
                Get
                    Return Me.processedField
                End Get
                Set
                    Me.processedField = value
                End Set
            End Property

            Public Property priceddate() As Date
                Get
                    Return Me.priceddateField
                End Get
                Set
                    Me.priceddateField = value
                End Set
            End Property

            Public Property kickout() As Boolean
                Get
                    Return Me.kickoutField
                End Get
                Set
                    Me.kickoutField = value
                End Set
            End Property

            Public Property kickform() As String
                Get
                    Return Me.kickformField
                End Get
                Set
                    Me.kickformField = value
                End Set
            End Property

            Public Property kickmsg() As String
                Get
                    Return Me.kickmsgField
                End Get
                Set
                    Me.kickmsgField = value
                End Set
            End Property

            Public Property createddate() As Date
                Get
                    Return Me.createddateField
                End Get
                Set
                    Me.createddateField = value
                End Set
            End Property

            Public Property printeddate() As Date
                Get
                    Return Me.printeddateField
                End Get
                Set
                    Me.printeddateField = value
                End Set
            End Property

            Public Property expires() As Date
                Get
                    Return Me.expiresField
                End Get
                Set
                    Me.expiresField = value
                End Set
            End Property

            Public Property leadsent() As Boolean
                Get
                    Return Me.leadsentField
                End Get
                Set
                    Me.leadsentField = value
                End Set
            End Property

            Public Property leadsentdate() As Date
                Get
                    Return Me.leadsentdateField
                End Get
                Set
                    Me.leadsentdateField = value
                End Set
            End Property

            Public Property certifsent() As Boolean
                Get
                    Return Me.certifsentField
                End Get
                Set
                    Me.certifsentField = value
                End Set
            End Property

            Public Property certifsentdate() As Date
                Get
                    Return Me.certifsentdateField
                End Get
                Set
                    Me.certifsentdateField = value
                End Set
            End Property

            Public Property browser() As String
                Get
                    Return Me.browserField
                End Get
                Set
                    Me.browserField = value
                End Set
            End Property

            Public Property name() As String
                Get
                    Return Me.nameField
                End Get
                Set
                    Me.nameField = value
                End Set
            End Property

            Public Property lastname() As String
                Get
                    Return Me.lastnameField
                End Get
                Set
                    Me.lastnameField = value
                End Set
            End Property

            Public Property phone() As String
                Get
                    Return Me.phoneField
                End Get
                Set
                    Me.phoneField = value
                End Set
            End Property

            Public Property phoneext() As String
                Get
                    Return Me.phoneextField
                End Get
                Set
                    Me.phoneextField = value
                End Set
            End Property

            Public Property phone1() As String
                Get
                    Return Me.phone1Field
                End Get
                Set
                    Me.phone1Field = value
                End Set
            End Property

            Public Property phone1ext() As String
                Get
                    Return Me.phone1extField
                End Get
                Set
                    Me.phone1extField = value
                End Set
            End Property

            Public Property staddress() As String
                Get
                    Return Me.staddressField
                End Get
                Set
                    Me.staddressField = value
                End Set
            End Property

            Public Property city() As String
                Get
                    Return Me.cityField
                End Get
                Set
                    Me.cityField = value
                End Set
            End Property

            Public Property state() As String
                Get
                    Return Me.stateField
                End Get
                Set
                    Me.stateField = value
                End Set
            End Property

            Public Property zip() As String
                Get
                    Return Me.zipField
                End Get
                Set
                    Me.zipField = value
                End Set
            End Property

            Public Property email() As String
                Get
                    Return Me.emailField
                End Get
                Set
                    Me.emailField = value
                End Set
            End Property

            Public Property question1() As String
                Get
                    Return Me.question1Field
                End Get
                Set
                    Me.question1Field = value
                End Set
            End Property

            Public Property question2() As String
                Get
                    Return Me.question2Field
                End Get
                Set
                    Me.question2Field = value
                End Set
            End Property

            Public Property question3() As String
                Get
                    Return Me.question3Field
                End Get
                Set
                    Me.question3Field = value
                End Set
            End Property

            Public Property question4() As String
                Get
                    Return Me.question4Field
                End Get
                Set
                    Me.question4Field = value
                End Set
            End Property

            Public Property question5() As String
                Get
                    Return Me.question5Field
                End Get
                Set
                    Me.question5Field = value
                End Set
            End Property

            Public Property newyear() As String
                Get
                    Return Me.newyearField
                End Get
                Set
                    Me.newyearField = value
                End Set
            End Property

            Public Property newmake() As String
                Get
                    Return Me.newmakeField
                End Get
                Set
                    Me.newmakeField = value
                End Set
            End Property

            Public Property newmodel() As String
                Get
                    Return Me.newmodelField
                End Get
                Set
                    Me.newmodelField = value
                End Set
            End Property

            Public Property newstyle() As String
                Get
                    Return Me.newstyleField
                End Get
                Set
                    Me.newstyleField = value
                End Set
            End Property

            Public Property newcolor() As String
                Get
                    Return Me.newcolorField
                End Get
                Set
                    Me.newcolorField = value
                End Set
            End Property

            Public Property contactme() As Boolean
                Get
                    Return Me.contactmeField
                End Get
                Set
                    Me.contactmeField = value
                End Set
            End Property

            ''' <summary>
            ''' Guid element written on every serialization, as value types are never omitted.
            ''' </summary>
            Public Property rowguid() As System.Guid
                Get
                    Return Me.rowguidField
                End Get
                Set
                    Me.rowguidField = value
                End Set
            End Property

            Public Property addlead() As String
                Get
                    Return Me.addleadField
                End Get
                Set
                    Me.addleadField = value
                End Set
            End Property

            Public Property leadresponse() As String
                Get
                    Return Me.leadresponseField
                End Get
                Set
                    Me.leadresponseField = value
                End Set
            End Property

            Public Property posttries() As Short
                Get
                    Return Me.posttriesField
                End Get
                Set
                    Me.posttriesField = value
                End Set
            End Property

            Public Property bbprice() As Decimal
                Get
                    Return Me.bbpriceField
                End Get
                Set
                    Me.bbpriceField = value
                End Set
            End Property

            Public Property halfactor() As String
                Get
                    Return Me.halfactorField
                End Get
                Set
                    Me.halfactorField = value
                End Set
            End Property

            Public Property deducttransmission() As Decimal
                Get
                    Return Me.deducttransmissionField
                End Get
                Set
                    Me.deducttransmissionField = value
                End Set
            End Property

            Public Property deductmileage() As Decimal
                Get
                    Return Me.deductmileageField
                End Get
                Set
                    Me.deductmileageField = value
                End Set
            End Property

            Public Property intellipricefactor() As Decimal
                Get
                    Return Me.intellipricefactorField
                End Get
                Set
                    Me.intellipricefactorField = value
                End Set
            End Property

            Public Property deducttiming() As Decimal
                Get
                    Return Me.deducttimingField
                End Get
                Set
                    Me.deducttimingField = value
                End Set
            End Property

            Public Property deductdamage() As Decimal
                Get
                    Return Me.deductdamageField
                End Get
                Set
                    Me.deductdamageField = value
                End Set
            End Property

            Public Property deductauctionfeestransp() As Decimal
                Get
                    Return Me.deductauctionfeestranspField
                End Get
                Set
                    Me.deductauctionfeestranspField = value
                End Set
            End Property

            Public Property deductdealerprofit() As Decimal
                Get
                    Return Me.deductdealerprofitField
                End Get
                Set
                    Me.deductdealerprofitField = value
                End Set
            End Property

            Public Property finalprice() As Decimal
                Get
                    Return Me.finalpriceField
                End Get
                Set
                    Me.finalpriceField = value
                End Set
            End Property

            Public Property lowpricerange() As Decimal
                Get
                    Return Me.lowpricerangeField
                End Get
                Set
                    Me.lowpricerangeField = value
                End Set
            End Property

            Public Property highpricerange() As Decimal
                Get
                    Return Me.highpricerangeField
                End Get
                Set
                    Me.highpricerangeField = value
                End Set
            End Property

            Public Property adjustbbavg() As Decimal
                Get
                    Return Me.adjustbbavgField
                End Get
                Set
                    Me.adjustbbavgField = value
                End Set
            End Property

            Public Property halbaseprice() As Decimal
                Get
                    Return Me.halbasepriceField
                End Get
                Set
                    Me.halbasepriceField = value
                End Set
            End Property

            Public Property halregionaladj() As Decimal
                Get
                    Return Me.halregionaladjField
                End Get
                Set
                    Me.halregionaladjField = value
                End Set
            End Property

            Public Property invalidstatus() As Byte
                Get
                    Return Me.invalidstatusField
                End Get
                Set
                    Me.invalidstatusField = value
                End Set
            End Property

            Public Property kickout2() As Byte
                Get
                    Return Me.kickout2Field
                End Get
                Set
                    Me.kickout2Field = value
                End Set
            End Property

            Public Property newinteriorcolor() As String
                Get
                    Return Me.newinteriorcolorField
                End Get
                Set
                    Me.newinteriorcolorField = value
                End Set
            End Property

            Public Property invalidmsg() As String
                Get
                    Return Me.invalidmsgField
                End Get
                Set
                    Me.invalidmsgField = value
                End Set
            End Property

            Public Property sqlerrormsg() As String
                Get
                    Return Me.sqlerrormsgField
                End Get
                Set
                    Me.sqlerrormsgField = value
                End Set
            End Property

            Public Property checkemail() As Short
                Get
                    Return Me.checkemailField
                End Get
                Set
                    Me.checkemailField = value
                End Set
            End Property

            Public Property distributionstatus() As Byte
                Get
                    Return Me.distributionstatusField
                End Get
                Set
                    Me.distributionstatusField = value
                End Set
            End Property

            Public Property milesfromdealer() As Integer
                Get
                    Return Me.milesfromdealerField
                End Get
                Set
                    Me.milesfromdealerField = value
                End Set
            End Property

            Public Property spanish() As Boolean
                Get
                    Return Me.spanishField
                End Get
                Set
                    Me.spanishField = value
                End Set
            End Property

            Public Property origdealercode() As String
                Get
                    Return Me.origdealercodeField
                End Get
                Set
                    Me.origdealercodeField = value
                End Set
            End Property

            Public Property series() As String
                Get
                    Return Me.seriesField
                End Get
                Set
                    Me.seriesField = value
                End Set
            End Property

            Public Property engine() As String
                Get
                    Return Me.engineField
                End Get
                Set
                    Me.engineField = value
                End Set
            End Property

            Public Property vin() As String
                Get
                    Return Me.vinField
                End Get
                Set
                    Me.vinField = value
                End Set
            End Property

            Public Property liteversion() As Boolean
                Get
                    Return Me.liteversionField
                End Get
                Set
                    Me.liteversionField = value
                End Set
            End Property

            Public Property badphone() As Boolean
                Get
                    Return Me.badphoneField
                End Get
                Set
                    Me.badphoneField = value
                End Set
            End Property

            Public Property timeframe() As String
                Get
                    Return Me.timeframeField
                End Get
                Set
                    Me.timeframeField = value
                End Set
            End Property

            Public Property newvehicleid() As String
                Get
                    Return Me.newvehicleidField
                End Get
                Set
                    Me.newvehicleidField = value
                End Set
            End Property

            Public Property leadstatus() As Short
                Get
                    Return Me.leadstatusField
                End Get
                Set
                    Me.leadstatusField = value
                End Set
            End Property

            Public Property sqlr1upd() As Boolean
                Get
                    Return Me.sqlr1updField
                End Get
                Set
                    Me.sqlr1updField = value
                End Set
            End Property

            Public Property sqlr2upd() As Boolean
                Get
                    Return Me.sqlr2updField
                End Get
                Set
                    Me.sqlr2updField = value
                End Set
            End Property

            Public Property locationid() As String
                Get
                    Return Me.locationidField
                End Get
                Set
                    Me.locationidField = value
                End Set
            End Property

            Public Property VersionId() As Byte
                Get
                    Return Me.versionIdField
                End Get
                Set
                    Me.versionIdField = value
                End Set
            End Property

            Public Property curURL() As String
                Get
                    Return Me.curURLField
                End Get
                Set
                    Me.curURLField = value
                End Set
            End Property

            Public Property cartype() As Byte
                Get
                    Return Me.cartypeField
                End Get
                Set
                    Me.cartypeField = value
                End Set
            End Property

            Public Property promomsg() As Integer
                Get
                    Return Me.promomsgField
                End Get
                Set
                    Me.promomsgField = value
                End Set
            End Property

            Public Property LeadDisposition() As String
                Get
                    Return Me.leadDispositionField
                End Get
                Set
                    Me.leadDispositionField = value
                End Set
            End Property

            Public Property leadsaved() As Boolean
                Get
                    Return Me.leadsavedField
                End Get
                Set
                    Me.leadsavedField = value
                End Set
            End Property
        End Class

    
    ''' <summary>
    ''' Timing record for one application session on a lead. Inherits Object is stated explicitly
    ''' but is what every Visual Basic class gets by default, so removing it changes nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LeadAppLog
        Inherits Object
        
        Private appVerIDField As Integer
        
        ''' <summary>
        ''' AppStart and AppEnd are not checked against each other. An AppEnd never set stays
        ''' DateTime.MinValue, so AppEnd minus AppStart yields a negative TimeSpan for such a log.
        ''' </summary>
        Private appStartField As Date
        
        Private appEndField As Date
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private wasChangedField As Date
        
        Public Property appVerID() As Integer
            Get
                Return Me.appVerIDField
            End Get
            Set
                Me.appVerIDField = value
            End Set
        End Property
        
        Public Property AppStart() As Date
            Get
                Return Me.appStartField
            End Get
            Set
                Me.appStartField = value
            End Set
        End Property
        
        Public Property AppEnd() As Date
            Get
                Return Me.appEndField
            End Get
            Set
                Me.appEndField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Lower-case leadID here, giving a different element name from the LeadID used by most
        ''' sibling types.
        ''' </summary>
        Public Property leadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property wasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same scalar fields as DeliveryCustomParamService but without a nested value. The two classes
    ''' are unrelated, so converting between them means copying each field; ParamID and
    ''' ServiceTypeID are Integer in both, so no narrowing occurs. The attribute list is ordered
    ''' differently from the earlier classes, which has no effect.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2010/04")>  _
    Public Class CustomParamService
        Inherits Object
        
        Private paramIDField As Integer
        
        Private serviceTypeIDField As Integer
        
        ''' <summary>
        ''' MapTo and ReadOnlyControl mirror DeliveryCustomParamService field for field.
        ''' </summary>
        Private mapToField As String
        
        Private readOnlyControlField As Boolean
        
        Private wasChangedField As Date
        
        Public Property ParamID() As Integer
            Get
                Return Me.paramIDField
            End Get
            Set
                Me.paramIDField = value
            End Set
        End Property
        
        Public Property ServiceTypeID() As Integer
            Get
                Return Me.serviceTypeIDField
            End Get
            Set
                Me.serviceTypeIDField = value
            End Set
        End Property
        
        Public Property MapTo() As String
            Get
                Return Me.mapToField
            End Get
            Set
                Me.mapToField = value
            End Set
        End Property
        
        Public Property ReadOnlyControl() As Boolean
            Get
                Return Me.readOnlyControlField
            End Get
            Set
                Me.readOnlyControlField = value
            End Set
        End Property
        
        Public Property WasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Lead-scoped parameter value, held in LeadInfo.CustomParams. Its service settings nest in
    ''' oCustomParamService, which is Nothing unless assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04")>  _
    Public Class CustomParamInfo
        Inherits Object
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        ''' <summary>
        ''' Integer, the same width as CustomParamService.ParamID, so the nested service can be
        ''' matched on ParamID without conversion.
        ''' </summary>
        Private paramIDField As Integer
        
        ''' <summary>
        ''' Every value is stored as a String whatever kind the parameter is; callers convert as
        ''' needed.
        ''' </summary>
        Private paramValueField As String
        
        Private wasChangedField As Date
        
        Private oCustomParamServiceField As CustomParamService
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property ParamID() As Integer
            Get
                Return Me.paramIDField
            End Get
            Set
                Me.paramIDField = value
            End Set
        End Property
        
        Public Property ParamValue() As String
            Get
                Return Me.paramValueField
            End Get
            Set
                Me.paramValueField = value
            End Set
        End Property
        
        Public Property WasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
        
        Public Property oCustomParamService() As CustomParamService
            Get
                Return Me.oCustomParamServiceField
            End Get
            Set
                Me.oCustomParamServiceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One financial row: payments, credit score and finance type as Integers, with its own LeadID,
    ''' ServerID and change date. FinanceInfo.Finances holds these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04")>  _
    Public Class Finance
        Inherits Object
        
        ''' <summary>
        ''' Whole numbers only. Under Option Strict Off a Double assigned here is rounded to even:
        ''' 250.5 becomes 250 and 251.5 becomes 252.
        ''' </summary>
        Private balPaymentField As Integer
        
        ''' <summary>
        ''' Plain Integer; this type applies no range check to the score.
        ''' </summary>
        Private creditScoreField As Integer
        
        Private currentPaymentField As Integer
        
        Private financeTypeField As Integer
        
        Private leadIDField As Long
        
        Private newPaymentField As Integer
        
        Private serverIDField As Byte
        
        Private wasChangedField As Date
        
        ''' <summary>
        ''' Properties here start in lower case, such as balPayment and creditScore, so their
        ''' elements differ in case from the capitalized names on FinanceInfo.
        ''' </summary>
        Public Property balPayment() As Integer
            Get
                Return Me.balPaymentField
            End Get
            Set
                Me.balPaymentField = value
            End Set
        End Property
        
        Public Property creditScore() As Integer
            Get
                Return Me.creditScoreField
            End Get
            Set
                Me.creditScoreField = value
            End Set
        End Property
        
        Public Property currentPayment() As Integer
            Get
                Return Me.currentPaymentField
            End Get
            Set
                Me.currentPaymentField = value
            End Set
        End Property
        
        Public Property financeType() As Integer
            Get
                Return Me.financeTypeField
            End Get
            Set
                Me.financeTypeField = value
            End Set
        End Property
        
        Public Property leadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property newPayment() As Integer
            Get
                Return Me.newPaymentField
            End Get
            Set
                Me.newPaymentField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property wasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Finance header for a lead: invalid-score flag with a reason code, a Long questionnaire
    ''' version and the Finance rows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04")>  _
    Public Class FinanceInfo
        Inherits Object
        
        Private serverIDField As Byte
        
        ''' <summary>
        ''' The flag and the reason code are independent fields; a False flag can carry a non-zero
        ''' code because nothing links them.
        ''' </summary>
        Private invalidScoreFlagField As Boolean
        
        Private invalidScoreReasonCodeField As Integer
        
        Private leadIDField As Long
        
        ''' <summary>
        ''' Long, so version IDs above the Integer maximum still fit.
        ''' </summary>
        Private questionnaireVersionIdField As Long
        
        Private wasChangedField As Date
        
        ''' <summary>
        ''' Nothing until assigned; XmlSerializer then omits it, which differs from an empty array,
        ''' written as an empty element.
        ''' </summary>
        Private financesField() As Finance
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property InvalidScoreFlag() As Boolean
            Get
                Return Me.invalidScoreFlagField
            End Get
            Set
                Me.invalidScoreFlagField = value
            End Set
        End Property
        
        Public Property InvalidScoreReasonCode() As Integer
            Get
                Return Me.invalidScoreReasonCodeField
            End Get
            Set
                Me.invalidScoreReasonCodeField = value
            End Set
        End Property
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property QuestionnaireVersionId() As Long
            Get
                Return Me.questionnaireVersionIdField
            End Get
            Set
                Me.questionnaireVersionIdField = value
            End Set
        End Property
        
        Public Property WasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
        
        Public Property Finances() As Finance()
            Get
                Return Me.financesField
            End Get
            Set
                Me.financesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Routing of a lead to one receiver: DistribID, the numeric receiver ID and dealer code,
    ''' disposition, status, distance and change date.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LeadDistribution
        Inherits Object
        
        ''' <summary>
        ''' Long, like LeadID, so distribution IDs share the same range.
        ''' </summary>
        Private distribIDField As Long
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private receiverIDField As Integer
        
        Private receiverDealerCDField As String
        
        ''' <summary>
        ''' Disposition and Status are separate Integer codes; nothing here restricts their values.
        ''' </summary>
        Private dispositionField As Integer
        
        Private statusField As Integer
        
        Private milesFromDealerField As Integer
        
        Private wasChangedField As Date
        
        Public Property DistribID() As Long
            Get
                Return Me.distribIDField
            End Get
            Set
                Me.distribIDField = value
            End Set
        End Property
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property ReceiverID() As Integer
            Get
                Return Me.receiverIDField
            End Get
            Set
                Me.receiverIDField = value
            End Set
        End Property
        
        Public Property ReceiverDealerCD() As String
            Get
                Return Me.receiverDealerCDField
            End Get
            Set
                Me.receiverDealerCDField = value
            End Set
        End Property
        
        Public Property Disposition() As Integer
            Get
                Return Me.dispositionField
            End Get
            Set
                Me.dispositionField = value
            End Set
        End Property
        
        Public Property Status() As Integer
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property MilesFromDealer() As Integer
            Get
                Return Me.milesFromDealerField
            End Get
            Set
                Me.milesFromDealerField = value
            End Set
        End Property
        
        Public Property WasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Desired vehicle exactly as supplied in text, with year, stock number and VIN; nested under
    ''' VehicleDesired.SuppliedInfo and carrying its own LeadID, ServerID and LastChanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04")>  _
    Public Class VehicleDesiredSupplied
        Inherits Object
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        ''' <summary>
        ''' Integer year, unlike the String year of TradeView.
        ''' </summary>
        Private vehicleYearField As Integer
        
        Private makeField As String
        
        Private modelField As String
        
        Private styleField As String
        
        Private seriesField As String
        
        Private stockNumField As String
        
        ''' <summary>
        ''' The field is vINField but the property is VIN, and the property name is what appears in
        ''' the XML.
        ''' </summary>
        Private vINField As String
        
        Private colorField As String
        
        Private lastChangedField As Date
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property VehicleYear() As Integer
            Get
                Return Me.vehicleYearField
            End Get
            Set
                Me.vehicleYearField = value
            End Set
        End Property
        
        Public Property Make() As String
            Get
                Return Me.makeField
            End Get
            Set
                Me.makeField = value
            End Set
        End Property
        
        Public Property Model() As String
            Get
                Return Me.modelField
            End Get
            Set
                Me.modelField = value
            End Set
        End Property
        
        Public Property Style() As String
            Get
                Return Me.styleField
            End Get
            Set
                Me.styleField = value
            End Set
        End Property
        
        Public Property Series() As String
            Get
                Return Me.seriesField
            End Get
            Set
                Me.seriesField = value
            End Set
        End Property
        
        Public Property StockNum() As String
            Get
                Return Me.stockNumField
            End Get
            Set
                Me.stockNumField = value
            End Set
        End Property
        
        Public Property VIN() As String
            Get
                Return Me.vINField
            End Get
            Set
                Me.vINField = value
            End Set
        End Property
        
        Public Property Color() As String
            Get
                Return Me.colorField
            End Get
            Set
                Me.colorField = value
            End Set
        End Property
        
        Public Property LastChanged() As Date
            Get
                Return Me.lastChangedField
            End Get
            Set
                Me.lastChangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Desired vehicle as numeric car type, color and style IDs, with the supplied text description
    ''' in SuppliedInfo, which stays Nothing until set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04")>  _
    Public Class VehicleDesired
        Inherits Object
        
        ''' <summary>
        ''' Integer, wider than the Byte cartype on TradeView.
        ''' </summary>
        Private carTypeIDField As Integer
        
        Private colorIDField As Integer
        
        Private leadIDField As Long
        
        Private styleIDField As Integer
        
        Private serverIDField As Byte
        
        Private lastChangedField As Date
        
        Private suppliedInfoField As VehicleDesiredSupplied
        
        Public Property CarTypeID() As Integer
            Get
                Return Me.carTypeIDField
            End Get
            Set
                Me.carTypeIDField = value
            End Set
        End Property
        
        Public Property ColorID() As Integer
            Get
                Return Me.colorIDField
            End Get
            Set
                Me.colorIDField = value
            End Set
        End Property
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property StyleID() As Integer
            Get
                Return Me.styleIDField
            End Get
            Set
                Me.styleIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property LastChanged() As Date
            Get
                Return Me.lastChangedField
            End Get
            Set
                Me.lastChangedField = value
            End Set
        End Property
        
        Public Property SuppliedInfo() As VehicleDesiredSupplied
            Get
                Return Me.suppliedInfoField
            End Get
            Set
                Me.suppliedInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One consumer preference on a lead, keyed by PrefID with a Byte value.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsumerPreference
        Inherits Object
        
        Private leadIDField As Long
        
        Private prefIDField As Integer
        
        Private serverIDField As Byte
        
        ''' <summary>
        ''' Byte, so 0 to 255; assigning an Integer such as 256 throws OverflowException.
        ''' </summary>
        Private prefValueField As Byte
        
        Private wasChangedField As Date
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property PrefID() As Integer
            Get
                Return Me.prefIDField
            End Get
            Set
                Me.prefIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property PrefValue() As Byte
            Get
                Return Me.prefValueField
            End Get
            Set
                Me.prefValueField = value
            End Set
        End Property
        
        Public Property WasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One condition answer on a trade-in: group, ID, name and value, everything but the ID stored
    ''' as text. Arrays of it sit in TradeInfo.Condition.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Condition
        Inherits Object
        
        Private conditionGroupField As String
        
        ''' <summary>
        ''' Integer, the same type as TradePrice.conditionID, so a price row can be matched to a
        ''' condition by this number.
        ''' </summary>
        Private conditionIDField As Integer
        
        Private conditionNameField As String
        
        Private conditionValField As String
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private waschangedField As Date
        
        ''' <summary>
        ''' All properties here start in lower case, which sets the element names conditionGroup,
        ''' conditionID and so on.
        ''' </summary>
        Public Property conditionGroup() As String
            Get
                Return Me.conditionGroupField
            End Get
            Set
                Me.conditionGroupField = value
            End Set
        End Property
        
        Public Property conditionID() As Integer
            Get
                Return Me.conditionIDField
            End Get
            Set
                Me.conditionIDField = value
            End Set
        End Property
        
        Public Property conditionName() As String
            Get
                Return Me.conditionNameField
            End Get
            Set
                Me.conditionNameField = value
            End Set
        End Property
        
        Public Property conditionVal() As String
            Get
                Return Me.conditionValField
            End Get
            Set
                Me.conditionValField = value
            End Set
        End Property
        
        Public Property leadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property serverID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property waschanged() As Date
            Get
                Return Me.waschangedField
            End Get
            Set
                Me.waschangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One priced option for a trade-in with base price, adjustments, final price, tax savings and
    ''' an expiration; TradeInfo.Prices holds the rows.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TradePrice
        Inherits Object
        
        ''' <summary>
        ''' Expiration is a Date with no time zone stored; how XmlSerializer writes it depends on
        ''' the DateTime.Kind of the value.
        ''' </summary>
        Private expirationField As Date
        
        Private serverIDField As Byte
        
        ''' <summary>
        ''' adjPrice, the individual adjustments and finalPrice are stored separately; nothing here
        ''' checks that they add up.
        ''' </summary>
        Private adjPriceField As Decimal
        
        Private basepriceField As Decimal
        
        Private leadIDField As Long
        
        Private mileageAdjField As Decimal
        
        Private conditionIDField As Integer
        
        Private regionalAdjField As Decimal
        
        Private equipAdjField As Decimal
        
        Private finalPriceField As Decimal
        
        ''' <summary>
        ''' Each row has its own selected flag, and nothing here enforces that only one row in
        ''' TradeInfo.Prices is selected.
        ''' </summary>
        Private selectedField As Boolean
        
        ''' <summary>
        ''' Decimal here, whereas the GetTaxSavings completion result is an Integer and so carries
        ''' no fractional part.
        ''' </summary>
        Private taxSavingsField As Decimal
        
        Private wasChangedField As Date
        
        Public Property Expiration() As Date
            Get
                Return Me.expirationField
            End Get
            Set
                Me.expirationField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property adjPrice() As Decimal
            Get
                Return Me.adjPriceField
            End Get
            Set
                Me.adjPriceField = value
            End Set
        End Property
        
        Public Property baseprice() As Decimal
            Get
                Return Me.basepriceField
            End Get
            Set
                Me.basepriceField = value
            End Set
        End Property
        
        Public Property leadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property mileageAdj() As Decimal
            Get
                Return Me.mileageAdjField
            End Get
            Set
                Me.mileageAdjField = value
            End Set
        End Property
        
        Public Property conditionID() As Integer
            Get
                Return Me.conditionIDField
            End Get
            Set
                Me.conditionIDField = value
            End Set
        End Property
        
        Public Property regionalAdj() As Decimal
            Get
                Return Me.regionalAdjField
            End Get
            Set
                Me.regionalAdjField = value
            End Set
        End Property
        
        Public Property equipAdj() As Decimal
            Get
                Return Me.equipAdjField
            End Get
            Set
                Me.equipAdjField = value
            End Set
        End Property
        
        Public Property finalPrice() As Decimal
            Get
                Return Me.finalPriceField
            End Get
            Set
                Me.finalPriceField = value
            End Set
        End Property
        
        Public Property selected() As Boolean
            Get
                Return Me.selectedField
            End Get
            Set
                Me.selectedField = value
            End Set
        End Property
        
        Public Property taxSavings() As Decimal
            Get
                Return Me.taxSavingsField
            End Get
            Set
                Me.taxSavingsField = value
            End Set
        End Property
        
        Public Property wasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One equipment item on a trade-in: description, ID, group number, record ID and a Decimal
    ''' value change. TradeInfo.Equipments holds these.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Equipment
        Inherits Object
        
        Private equipdescField As String
        
        Private equipIDField As Integer
        
        ''' <summary>
        ''' Integer, the same type as TradeInfo.GroupNum.
        ''' </summary>
        Private groupNumField As Integer
        
        Private leadIDField As Long
        
        Private recIDField As Integer
        
        Private serverIDField As Byte
        
        ''' <summary>
        ''' Decimal, so it can be negative as well as positive; the type applies no sign rule.
        ''' </summary>
        Private valueChangeField As Decimal
        
        Private waschangedField As Date
        
        Public Property equipdesc() As String
            Get
                Return Me.equipdescField
            End Get
            Set
                Me.equipdescField = value
            End Set
        End Property
        
        Public Property equipID() As Integer
            Get
                Return Me.equipIDField
            End Get
            Set
                Me.equipIDField = value
            End Set
        End Property
        
        Public Property groupNum() As Integer
            Get
                Return Me.groupNumField
            End Get
            Set
                Me.groupNumField = value
            End Set
        End Property
        
        Public Property leadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property recID() As Integer
            Get
                Return Me.recIDField
            End Get
            Set
                Me.recIDField = value
            End Set
        End Property
        
        Public Property serverID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property valueChange() As Decimal
            Get
                Return Me.valueChangeField
            End Get
            Set
                Me.valueChangeField = value
            End Set
        End Property
        
        Public Property waschanged() As Date
            Get
                Return Me.waschangedField
            End Get
            Set
                Me.waschangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Trade-in vehicle as supplied in text: make, model, style, series and color, with its own
    ''' LeadID, ServerID and change date.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TradeInfoSupplied
        Inherits Object
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private makeField As String
        
        Private modelField As String
        
        Private styleField As String
        
        Private seriesField As String
        
        ''' <summary>
        ''' Color is a String here but an Integer on TradeInfo, so the two do not convert into each
        ''' other directly.
        ''' </summary>
        Private colorField As String
        
        Private wasChangedField As Date
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property Make() As String
            Get
                Return Me.makeField
            End Get
            Set
                Me.makeField = value
            End Set
        End Property
        
        Public Property Model() As String
            Get
                Return Me.modelField
            End Get
            Set
                Me.modelField = value
            End Set
        End Property
        
        Public Property Style() As String
            Get
                Return Me.styleField
            End Get
            Set
                Me.styleField = value
            End Set
        End Property
        
        Public Property Series() As String
            Get
                Return Me.seriesField
            End Get
            Set
                Me.seriesField = value
            End Set
        End Property
        
        Public Property Color() As String
            Get
                Return Me.colorField
            End Get
            Set
                Me.colorField = value
            End Set
        End Property
        
        Public Property WasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Trade-in vehicle for a lead: series, color and group as Integer codes, mileage, year and an
    ''' invalid-price flag, with the supplied text, equipment, prices and conditions nested below.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TradeInfo
        Inherits Object
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private seriesIDField As Integer
        
        ''' <summary>
        ''' InvalidPrice is a plain Boolean; setting it does not clear or touch the Prices array.
        ''' </summary>
        Private invalidPriceField As Boolean
        
        Private colorField As Integer
        
        ''' <summary>
        ''' Integer mileage, maximum 2147483647.
        ''' </summary>
        Private mileageField As Integer
        
        Private leadYearField As Integer
        
        Private groupNumField As Integer
        
        Private wasChangedField As Date
        
        Private tradeInfoSuppliedField As TradeInfoSupplied
        
        Private equipmentsField() As Equipment
        
        Private pricesField() As TradePrice
        
        ''' <summary>
        ''' Exposed as Condition, the same name as the class. Inside TradeInfo an unqualified
        ''' Condition means the property, so write LeadManager.Condition for the type.
        ''' </summary>
        Private conditionField() As Condition
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property SeriesID() As Integer
            Get
                Return Me.seriesIDField
            End Get
            Set
                Me.seriesIDField = value
            End Set
        End Property
        
        Public Property InvalidPrice() As Boolean
            Get
                Return Me.invalidPriceField
            End Get
            Set
                Me.invalidPriceField = value
            End Set
        End Property
        
        Public Property Color() As Integer
            Get
                Return Me.colorField
            End Get
            Set
                Me.colorField = value
            End Set
        End Property
        
        Public Property Mileage() As Integer
            Get
                Return Me.mileageField
            End Get
            Set
                Me.mileageField = value
            End Set
        End Property
        
        Public Property LeadYear() As Integer
            Get
                Return Me.leadYearField
            End Get
            Set
                Me.leadYearField = value
            End Set
        End Property
        
        Public Property GroupNum() As Integer
            Get
                Return Me.groupNumField
            End Get
            Set
                Me.groupNumField = value
            End Set
        End Property
        
        Public Property WasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Property named like its type TradeInfoSupplied; the same qualification rule applies
        ''' within this class.
        ''' </summary>
        Public Property TradeInfoSupplied() As TradeInfoSupplied
            Get
                Return Me.tradeInfoSuppliedField
            End Get
            Set
                Me.tradeInfoSuppliedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Equipment rows are kept in array order; nothing groups them by groupNum.
        ''' </summary>
        Public Property Equipments() As Equipment()
            Get
                Return Me.equipmentsField
            End Get
            Set
                Me.equipmentsField = value
            End Set
        End Property
        
        Public Property Prices() As TradePrice()
            Get
                Return Me.pricesField
            End Get
            Set
                Me.pricesField = value
            End Set
        End Property
        
        Public Property Condition() As Condition()
            Get
                Return Me.conditionField
            End Get
            Set
                Me.conditionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One consumer comment under an Integer category ID, with its own lead keys and change date.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConsumerComment
        Inherits Object
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private catIDField As Integer
        
        Private commentsField As String
        
        Private wasChangedField As Date
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property CatID() As Integer
            Get
                Return Me.catIDField
            End Get
            Set
                Me.catIDField = value
            End Set
        End Property
        
        Public Property Comments() As String
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property
        
        Public Property WasChanged() As Date
            Get
                Return Me.wasChangedField
            End Get
            Set
                Me.wasChangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Appointment on a lead. ApptInfo holds the appointment as a Date; no time zone is stored
    ''' beside it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Appt
        Inherits Object
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private apptInfoField As Date
        
        Private lastChangedField As Date
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property ApptInfo() As Date
            Get
                Return Me.apptInfoField
            End Get
            Set
                Me.apptInfoField = value
            End Set
        End Property
        
        Public Property LastChanged() As Date
            Get
                Return Me.lastChangedField
            End Get
            Set
                Me.lastChangedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Transaction metadata for a lead: source codes, language, entity, program, status, start and
    ''' end times, tracking and browser data, version numbers and the lead type.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TransDetails
        Inherits Object
        
        ''' <summary>
        ''' SourceCD is text while Source below is an Integer; the two are stored separately.
        ''' </summary>
        Private sourceCDField As String
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private langIDField As Integer
        
        Private entityIDField As Integer
        
        ''' <summary>
        ''' Boolean defaulting to False and always serialized, so an unset value goes out as False.
        ''' </summary>
        Private optOutField As Boolean
        
        Private originField As Integer
        
        Private programIDField As Integer
        
        Private sourceField As Integer
        
        Private statusField As Integer
        
        ''' <summary>
        ''' CreationTime and EndTime are not ordered by this class; EndTime stays DateTime.MinValue
        ''' until set.
        ''' </summary>
        Private creationTimeField As Date
        
        Private endTimeField As Date
        
        Private trackingIDField As String
        
        Private lastChangedField As Date
        
        Private abandonedPageIDField As Integer
        
        Private bannerIDField As String
        
        Private browserVersionField As String
        
        Private incomingURLField As String
        
        ''' <summary>
        ''' InvalidStatusID is an Integer, while TradeView.invalidstatus is a Byte with range 0 to
        ''' 255.
        ''' </summary>
        Private invalidStatusIDField As Integer
        
        Private productVersionField As Integer
        
        Private packageVersionField As Integer
        
        Private leadTypeIDField As Integer
        
        ''' <summary>
        ''' Separate from LeadInfo.leadGuid; the two are independent fields.
        ''' </summary>
        Private leadGuidField As System.Guid
        
        ''' <summary>
        ''' A String, so any elapsed-time format passes through unparsed; it is not derived from the
        ''' two times above.
        ''' </summary>
        Private timeLapseField As String
        
        Public Property SourceCD() As String
            Get
                Return Me.sourceCDField
            End Get
            Set
                Me.sourceCDField = value
            End Set
        End Property
        
        Public Property LeadID() As Long
            Get
                Return Me.leadIDField
            End Get
            Set
                Me.leadIDField = value
            End Set
        End Property
        
        Public Property ServerID() As Byte
            Get
                Return Me.serverIDField
            End Get
            Set
                Me.serverIDField = value
            End Set
        End Property
        
        Public Property LangID() As Integer
            Get
                Return Me.langIDField
            End Get
            Set
                Me.langIDField = value
            End Set
        End Property
        
        Public Property EntityID() As Integer
            Get
                Return Me.entityIDField
            End Get
            Set
                Me.entityIDField = value
            End Set
        End Property
        
        Public Property OptOut() As Boolean
            Get
                Return Me.optOutField
            End Get
            Set
                Me.optOutField = value
            End Set
        End Property
        
        Public Property Origin() As Integer
            Get
                Return Me.originField
            End Get
            Set
                Me.originField = value
            End Set
        End Property
        
        Public Property ProgramID() As Integer
            Get
                Return Me.programIDField
            End Get
            Set
                Me.programIDField = value
            End Set
        End Property
        
        Public Property Source() As Integer
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        Public Property Status() As Integer
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property CreationTime() As Date
            Get
                Return Me.creationTimeField
            End Get
            Set
                Me.creationTimeField = value
            End Set
        End Property
        
        Public Property EndTime() As Date
            Get
                Return Me.endTimeField
            End Get
            Set
                Me.endTimeField = value
            End Set
        End Property
        
        Public Property TrackingID() As String
            Get
                Return Me.trackingIDField
            End Get
            Set
                Me.trackingIDField = value
            End Set
        End Property
        
        Public Property LastChanged() As Date
            Get
                Return Me.lastChangedField
            End Get
            Set
                Me.lastChangedField = value
            End Set
        End Property
        
        Public Property AbandonedPageID() As Integer
            Get
                Return Me.abandonedPageIDField
            End Get
            Set
                Me.abandonedPageIDField = value
            End Set
        End Property
        
        Public Property BannerID() As String
            Get
                Return Me.bannerIDField
            End Get
            Set
                Me.bannerIDField = value
            End Set
        End Property
        
        Public Property BrowserVersion() As String
            Get
                Return Me.browserVersionField
            End Get
            Set
                Me.browserVersionField = value
            End Set
        End Property
        
        Public Property IncomingURL() As String
            Get
                Return Me.incomingURLField
            End Get
            Set
                Me.incomingURLField = value
            End Set
        End Property
        
        Public Property InvalidStatusID() As Integer
            Get
                Return Me.invalidStatusIDField
            End Get
            Set
                Me.invalidStatusIDField = value
            End Set
        End Property
        
        Public Property ProductVersion() As Integer
            Get
                Return Me.productVersionField
            End Get
            Set
                Me.productVersionField = value
            End Set
        End Property
        
        Public Property PackageVersion() As Integer
            Get
                Return Me.packageVersionField
            End Get
            Set
                Me.packageVersionField = value
            End Set
        End Property
        
        Public Property LeadTypeID() As Integer
            Get
                Return Me.leadTypeIDField
            End Get
            Set
                Me.leadTypeIDField = value
            End Set
        End Property
        
        Public Property LeadGuid() As System.Guid
            Get
                Return Me.leadGuidField
            End Get
            Set
                Me.leadGuidField = value
            End Set
        End Property
        
        Public Property TimeLapse() As String
            Get
                Return Me.timeLapseField
            End Get
            Set
                Me.timeLapseField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the asynchronous GetLeadInfo call, delivered through
    ''' GetLeadInfoCompletedEventHandler. AsyncCompletedEventArgs already supplies Error, Cancelled
    ''' and UserState; this class adds only a typed Result read from the raw results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLeadInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw return values of the call; only index 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code inside this assembly builds these. exception, cancelled and
        ''' userState go to the base class, where userState lets a caller tell apart several calls
        ''' running at once.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base receives the error and cancel state first, because
            ' RaiseExceptionIfNecessary reads them later.
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference as passed; no copy and no length check.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As LeadInfo
            Get
                ' Must come before reading results: a stored error is rethrown wrapped in
                ' TargetInvocationException and a cancelled call throws InvalidOperationException,
                ' so a failed call never yields a LeadInfo.
                Me.RaiseExceptionIfNecessary
                ' Reference cast: Nothing stays Nothing, and an element of any other type throws
                ' InvalidCastException.
                Return CType(Me.results(0),LeadInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for SaveLeadInfo, whose result is a Long.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveLeadInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the boxed return value at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' MyBase.New has to be the first statement of a Visual Basic constructor, so the
            ' results are stored only after it.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Long
            Get
                ' Error and cancel checks come first, as in the other completion classes.
                Me.RaiseExceptionIfNecessary
                ' Converting Object to Long follows Visual Basic rules: Nothing becomes 0, a boxed
                ' Integer 7 becomes 7, and the string 42 is parsed to 42; text that is not a
                ' number throws InvalidCastException.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetADFLead, whose result is a String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetADFLeadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Typed view of index 0 as text.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Object-to-String conversion: Nothing stays Nothing and a non-string such as a
                ' boxed 5 becomes the text 5 instead of throwing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetTradeViewsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetTradeViews; index 0 is expected to hold the TradeView array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor shape as every completion class here; only the type read later differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TradeView()
            Get
                ' Throws for a failed or cancelled call before the array is touched.
                Me.RaiseExceptionIfNecessary
                ' Array cast: element 0 must be a TradeView array or Nothing; any other array type
                ' throws InvalidCastException. The array returned is the same object held in
                ' results.
                Return CType(Me.results(0),TradeView())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetCustomParamByDealerCDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetCustomParamByDealerCD.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CustomParam()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns a CustomParam array, the same type as the profile-ID lookup; only the
                ' event and delegate differ.
                Return CType(Me.results(0),CustomParam())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetCustomParamByProfileIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetCustomParamByProfileID.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CustomParam()
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element gives Nothing, which callers must check before reading Length.
                Return CType(Me.results(0),CustomParam())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetVYTCustomParamByVYTIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetVYTCustomParamByVYTID.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As DeliveryCustomParam()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts to a DeliveryCustomParam array, whose elements each may nest a service and
                ' a value object.
                Return CType(Me.results(0),DeliveryCustomParam())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetVYTCustomParamServicesByLeadIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetVYTCustomParamServicesByLeadID.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As DeliveryCustomParamService()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts to a DeliveryCustomParamService array, one level flatter than the VYTID
                ' lookup since no DeliveryCustomParam wrapper is included.
                Return CType(Me.results(0),DeliveryCustomParamService())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class SaveVYTCustomParamInfosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of SaveVYTCustomParamInfos.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Object-to-Boolean conversion: Nothing becomes False, a boxed 0 becomes False and
                ' any other number True, and the strings True and False parse without regard to
                ' case.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAssignedDealerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetAssignedDealer.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The dealer value comes back as a String whatever the runtime type of the
                ' element, through Visual Basic string conversion.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ProcessNextLeadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of ProcessNextLead.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Boolean result; a Nothing element reads as False, indistinguishable from a real
                ' False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAppraisalForLeadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetAppraisalForLead.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' String result; Nothing passes through unchanged, so callers should check it
                ' before calling string methods.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetLeadInsightCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetLeadInsight.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LeadInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' Same LeadInfo type as the GetLeadInfo result, so the same handling code serves
                ' both.
                Return CType(Me.results(0),LeadInfo)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetTaxSavingsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetTaxSavings.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Object-to-Integer conversion rounds to even: a boxed Double 12.5 becomes 12 and
                ' 13.5 becomes 14, and Nothing becomes 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetLeadInsightLinkCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetLeadInsightLink.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' String result read from index 0, converted with the same rules as the other
                ' String results.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetLeadTypeByLeadTypeIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of GetLeadTypeByLeadTypeID.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LeadType
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast to a single LeadType, not an array.
                Return CType(Me.results(0),LeadType)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SaveSurveyInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results of SaveSurveyInfo.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Boolean result converted with Visual Basic rules, so a boxed string True also
                ' reads as True.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetADFLeadCompletedEventHandler(ByVal sender As Object, ByVal e As GetADFLeadCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAppraisalForLeadCompletedEventHandler(ByVal sender As Object, ByVal e As GetAppraisalForLeadCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetAssignedDealerCompletedEventHandler(ByVal sender As Object, ByVal e As GetAssignedDealerCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCustomParamByDealerCDCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomParamByDealerCDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCustomParamByProfileIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomParamByProfileIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetLeadInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetLeadInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetLeadInsightCompletedEventHandler(ByVal sender As Object, ByVal e As GetLeadInsightCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetLeadInsightLinkCompletedEventHandler(ByVal sender As Object, ByVal e As GetLeadInsightLinkCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetLeadTypeByLeadTypeIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetLeadTypeByLeadTypeIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetTaxSavingsCompletedEventHandler(ByVal sender As Object, ByVal e As GetTaxSavingsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetTradeViewsCompletedEventHandler(ByVal sender As Object, ByVal e As GetTradeViewsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetVYTCustomParamByVYTIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetVYTCustomParamByVYTIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetVYTCustomParamServicesByLeadIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetVYTCustomParamServicesByLeadIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub ProcessLeadDispositionCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub ProcessLeadsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub ProcessNextLeadCompletedEventHandler(ByVal sender As Object, ByVal e As ProcessNextLeadCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveLeadInfoCompletedEventHandler(ByVal sender As Object, ByVal e As SaveLeadInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveSurveyInfoCompletedEventHandler(ByVal sender As Object, ByVal e As SaveSurveyInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SaveVYTCustomParamInfosCompletedEventHandler(ByVal sender As Object, ByVal e As SaveVYTCustomParamInfosCompletedEventArgs)
   
End Namespace

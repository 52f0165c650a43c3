Option Strict Off
Option Explicit On


Namespace LeadManager
    
    ''' <summary>
    ''' XmlSerializer writes and reads the public read/write properties, using each property name as
    ''' the element name and writing them in the order declared. Renaming or reordering a property
    ''' changes the XML. An absent element leaves its value-type property at 0, False or
    ''' Date.MinValue, so a missing value cannot be told apart from one actually sent.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LeadAppLog
        Inherits Object
        
        Private appVerIDField As Integer
        
        Private appStartField As Date
        
        Private appEndField As Date
        
        Private leadIDField As Long
        
        ''' <summary>
        ''' ServerID is a Byte and holds only 0 to 255. An incoming value such as 256 fails
        ''' conversion and aborts deserialization of the whole message, not only this field.
        ''' </summary>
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
        
        ''' <summary>
        ''' Nothing here requires AppEnd to follow AppStart. An absent value reads as Date.MinValue.
        ''' </summary>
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
    ''' CustomParamService is bound to the 2010/04 data-types namespace, while every other type in
    ''' this file uses 2008/04. XmlSerializer matches elements by namespace as well as by name.
    ''' Moving this type into the 2008/04 namespace would leave its incoming elements unread and its
    ''' fields at their default values.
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
    ''' Serializable lets runtime serializers write the private fields. Renaming a field breaks
    ''' payloads that were stored under the old field name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04")>  _
    Public Class CustomParamInfo
        Inherits Object
        
        ''' <summary>
        ''' LeadID, ServerID and ParamID here are separate from the values inside
        ''' oCustomParamService. Assigning one does not change the other.
        ''' </summary>
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private paramIDField As Integer
        
        Private paramValueField As String
        
        Private wasChangedField As Date
        
        ''' <summary>
        ''' The oCustomParamService element takes this class's 2008/04 namespace. The elements
        ''' inside it take CustomParamService's own 2010/04 namespace, so a single message mixes
        ''' both namespaces.
        ''' </summary>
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
        
        ''' <summary>
        ''' The property is Nothing when the element is absent, so it is checked before its fields
        ''' are read.
        ''' </summary>
        Public Property oCustomParamService() As CustomParamService
            Get
                Return Me.oCustomParamServiceField
            End Get
            Set
                Me.oCustomParamServiceField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04")>  _
    Public Class Finance
        Inherits Object
        
        ''' <summary>
        ''' Payment amounts here are Integers, while TradePrice amounts are Decimals. XML text such
        ''' as 450.50 fails to convert into balPayment and makes the whole message fail to
        ''' deserialize, although the same text reads into TradePrice.adjPrice as 450.50. Values
        ''' above 2,147,483,647 fail the same way.
        ''' </summary>
        Private balPaymentField As Integer
        
        Private creditScoreField As Integer
        
        Private currentPaymentField As Integer
        
        Private financeTypeField As Integer
        
        ''' <summary>
        ''' LeadID is a Long. With Option Strict Off, copying it into an Integer compiles. A value
        ''' such as 3,000,000,000 then throws OverflowException at run time.
        ''' </summary>
        Private leadIDField As Long
        
        Private newPaymentField As Integer
        
        Private serverIDField As Byte
        
        Private wasChangedField As Date
        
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
    ''' InvalidScoreFlag and InvalidScoreReasonCode are independent. Nothing here sets one from the
    ''' other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04")>  _
    Public Class FinanceInfo
        Inherits Object
        
        Private serverIDField As Byte
        
        Private invalidScoreFlagField As Boolean
        
        Private invalidScoreReasonCodeField As Integer
        
        Private leadIDField As Long
        
        Private questionnaireVersionIdField As Long
        
        Private wasChangedField As Date
        
        ''' <summary>
        ''' The array setter stores the caller's reference, so later changes to that array also
        ''' change this object. The property is Nothing when the element is absent, so callers check
        ''' it before indexing or looping.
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
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LeadDistribution
        Inherits Object
        
        Private distribIDField As Long
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private receiverIDField As Integer
        
        Private receiverDealerCDField As String
        
        ''' <summary>
        ''' Disposition and Status are plain Integers with no enumeration here, so any whole number
        ''' deserializes without a range check.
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
        
        ''' <summary>
        ''' MilesFromDealer holds whole miles. A fractional value in the XML fails conversion and
        ''' aborts reading the message.
        ''' </summary>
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
    ''' VehicleYear is an Integer that defaults to 0 when absent. The String fields default to
    ''' Nothing.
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
        
        Private vehicleYearField As Integer
        
        Private makeField As String
        
        Private modelField As String
        
        Private styleField As String
        
        Private seriesField As String
        
        Private stockNumField As String
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04")>  _
    Public Class VehicleDesired
        Inherits Object
        
        Private carTypeIDField As Integer
        
        Private colorIDField As Integer
        
        Private leadIDField As Long
        
        Private styleIDField As Integer
        
        Private serverIDField As Byte
        
        Private lastChangedField As Date
        
        ''' <summary>
        ''' SuppliedInfo carries its own LeadID and ServerID. Setting them on this object does not
        ''' update the nested one.
        ''' </summary>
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
    ''' One record carries a single PrefID and PrefValue pair. Several preferences travel as several
    ''' records.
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
        ''' PrefValue is a Byte, so only 0 to 255 deserialize. Anything larger aborts reading the
        ''' whole message.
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
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Condition
        Inherits Object
        
        Private conditionGroupField As String
        
        Private conditionIDField As Integer
        
        Private conditionNameField As String
        
        Private conditionValField As String
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        ''' <summary>
        ''' The field and its property are spelled waschanged, all lower case, unlike WasChanged and
        ''' wasChanged elsewhere. XML element names are case-sensitive and come from the property
        ''' name. Renaming the property to match the other classes would leave the value unread, at
        ''' Date.MinValue.
        ''' </summary>
        Private waschangedField As Date
        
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
    ''' The adjustments and prices are Decimals, which keep cents exactly. A value such as 199.99
    ''' round-trips without the rounding a Double would add. Nothing here ties finalPrice
    ''' arithmetically to baseprice and the adjustments.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TradePrice
        Inherits Object
        
        Private expirationField As Date
        
        Private serverIDField As Byte
        
        Private adjPriceField As Decimal
        
        Private basepriceField As Decimal
        
        Private leadIDField As Long
        
        Private mileageAdjField As Decimal
        
        Private conditionIDField As Integer
        
        Private regionalAdjField As Decimal
        
        Private equipAdjField As Decimal
        
        Private finalPriceField As Decimal
        
        Private selectedField As Boolean
        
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
        
        ''' <summary>
        ''' Nothing in this class limits how many entries of a TradeInfo.Prices array have selected
        ''' set to True. Code that picks one price has to decide how to handle none or several.
        ''' </summary>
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
    ''' The property name equipdesc is the element name and stays lower case as written.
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
        
        Private groupNumField As Integer
        
        Private leadIDField As Long
        
        Private recIDField As Integer
        
        Private serverIDField As Byte
        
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
        
        ''' <summary>
        ''' valueChange is a signed Decimal, so a negative value passes through unchanged.
        ''' </summary>
        Public Property valueChange() As Decimal
            Get
                Return Me.valueChangeField
            End Get
            Set
                Me.valueChangeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property name must stay lower case. It is the element name, and a casing change
        ''' leaves the value at Date.MinValue on read.
        ''' </summary>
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
    ''' The String fields are Nothing when their elements are absent, so callers check them before
    ''' calling string methods.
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
    ''' InvalidPrice is an independent Boolean. Nothing in this class sets it from the contents of
    ''' Prices.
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
        
        Private invalidPriceField As Boolean
        
        ''' <summary>
        ''' Integer, unlike the String Color in TradeInfoSupplied. Copying between the two converts
        ''' at run time and can fail on non-numeric text.
        ''' </summary>
        Private colorField As Integer
        
        Private mileageField As Integer
        
        Private leadYearField As Integer
        
        Private groupNumField As Integer
        
        Private wasChangedField As Date
        
        ''' <summary>
        ''' The nested TradeInfoSupplied holds its own LeadID and ServerID, which are not kept in
        ''' step with this object's values.
        ''' </summary>
        Private tradeInfoSuppliedField As TradeInfoSupplied
        
        ''' <summary>
        ''' Equipments, Prices and Condition are each Nothing when their element is absent. They
        ''' hold the caller's array reference, not a copy.
        ''' </summary>
        Private equipmentsField() As Equipment
        
        Private pricesField() As TradePrice
        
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
        
        ''' <summary>
        ''' This Color is an Integer, while TradeInfoSupplied.Color is a String. With Option Strict
        ''' Off, assigning one to the other compiles. At run time it throws InvalidCastException
        ''' when the text is not numeric.
        ''' </summary>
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
        
        Public Property TradeInfoSupplied() As TradeInfoSupplied
            Get
                Return Me.tradeInfoSuppliedField
            End Get
            Set
                Me.tradeInfoSuppliedField = value
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' The property shares its name with the Condition class. Inside TradeInfo, a bare
        ''' Condition refers to this property, so code that needs the type there qualifies it with
        ''' the namespace.
        ''' </summary>
        Public Property Condition() As Condition()
            Get
                Return Me.conditionField
            End Get
            Set
                Me.conditionField = value
            End Set
        End Property
    End Class
    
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
        
        ''' <summary>
        ''' Comments is Nothing when the element is absent and an empty string when the element is
        ''' present but empty.
        ''' </summary>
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
        
        ''' <summary>
        ''' ApptInfo holds only a Date value. An absent element reads as Date.MinValue, not Nothing.
        ''' </summary>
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
    ''' Integer IDs default to 0 and Strings to Nothing when their elements are absent.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://Miveren.Globals.Leads.DataTypes/2008/04"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TransDetails
        Inherits Object
        
        Private sourceCDField As String
        
        Private leadIDField As Long
        
        Private serverIDField As Byte
        
        Private langIDField As Integer
        
        Private entityIDField As Integer
        
        Private optOutField As Boolean
        
        Private originField As Integer
        
        Private programIDField As Integer
        
        Private sourceField As Integer
        
        Private statusField As Integer
        
        Private creationTimeField As Date
        
        Private endTimeField As Date
        
        Private trackingIDField As String
        
        Private lastChangedField As Date
        
        Private abandonedPageIDField As Integer
        
        Private bannerIDField As String
        
        Private browserVersionField As String
        
        Private incomingURLField As String
        
        Private invalidStatusIDField As Integer
        
        Private productVersionField As Integer
        
        Private packageVersionField As Integer
        
        Private leadTypeIDField As Integer
        
        ''' <summary>
        ''' LeadGuid is a value type. An absent element leaves it at its default instead of Nothing,
        ''' like the other value-type properties.
        ''' </summary>
        Private leadGuidField As System.Guid
        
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
        
        ''' <summary>
        ''' Nothing here requires EndTime to follow CreationTime. An absent EndTime reads as
        ''' Date.MinValue.
        ''' </summary>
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
        
        ''' <summary>
        ''' TimeLapse is text, not a TimeSpan. Arithmetic on it needs parsing first, and a parse
        ''' failure is the caller's to handle.
        ''' </summary>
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
    ''' This class wraps the outcome of the asynchronous GetLeadInfo call. Result throws on failure
    ''' or cancellation instead of returning a value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLeadInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the web method's return values. Result reads only the first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly creates these arguments. The
        ''' results array is kept by reference, not copied, so later changes to it show through
        ''' Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As LeadInfo
            Get
                ' This call must stay ahead of the read from results. It throws
                ' InvalidOperationException when the call was cancelled, and
                ' TargetInvocationException wrapping Error when the call failed. A failure
                ' therefore surfaces here instead of as whatever results happens to hold.
                Me.RaiseExceptionIfNecessary
                ' The web method's single return value sits at index 0. The reference cast passes
                ' Nothing through unchanged and throws InvalidCastException for an object of any
                ' other type.
                Return CType(Me.results(0),LeadInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This class wraps the outcome of the asynchronous SaveLeadInfo call. Result is a Long, with a
    ''' Nothing entry reading as 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveLeadInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly creates these arguments. The
        ''' results array is kept by reference, so later changes to it show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' Under Visual Basic conversion rules a Nothing entry converts to 0 instead of
                ' throwing, so a returned 0 cannot be told apart from a missing value.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This class wraps the outcome of the asynchronous GetADFLead call. Result is the returned
    ''' text, or Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetADFLeadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly creates these arguments. The
        ''' results array is kept by reference, so later changes to it show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing entry stays Nothing, so callers check the text before using it.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace

' Describes the records a remote web service exchanges, a credential header for its calls, and the
' typed results of its asynchronous calls, in the form XmlSerializer and the SOAP client stack
' read and write. Each record class is only private backing fields behind public read/write
' properties, with no checks. Each property maps to one child element with exactly the property's
' name, qualified by the namespace in its XmlType attribute. The header class derives from
' SoapHeader, so it goes into the envelope's Header block and not the Body. When an asynchronous
' request finishes, each completion class receives a result array and any error or cancellation;
' its Result property rethrows those before casting element 0 to the method's return type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace FXRemote
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=false)>  _
    Partial Public Class AuthHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Credential header. Because the class inherits SoapHeader, the protocol layer writes it
        ''' as its own element inside the SOAP Header block. IsNullable:=false on XmlRoot tells
        ''' XmlSerializer not to mark this root element with xsi:nil. All three strings start as
        ''' Nothing. A string property that is Nothing is left out of the serialized element rather
        ''' than sent as an empty element.
        ''' </summary>
        Private dBNameField As String
        
        ''' <summary>
        ''' Backing store for Username. It is read and written only through its property, and
        ''' XmlSerializer also goes through the public property. Logic added to the property
        ''' therefore also covers every value the serializer reads or writes.
        ''' </summary>
        Private usernameField As String
        
        ''' <summary>
        ''' Stored exactly as assigned and written as element text. The XML writer escapes
        ''' characters such as &amp; and &lt; on output, and the receiver gets the original string
        ''' back.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' Target of the XmlAnyAttribute property below. Attributes on the incoming header element
        ''' that match no property are collected here instead of being dropped. Whatever this array
        ''' holds is written back as attributes when the header is serialized.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' The property, not the field, fixes the element name DBName. Renaming the property
        ''' changes the XML the receiver sees, so this spelling is part of the message format.
        ''' </summary>
        Public Property DBName() As String
            Get
                Return Me.dBNameField
            End Get
            Set
                ' Setters here do no validation: Nothing, an empty string or a string of any
                ' length is stored unchanged. If the value is Nothing, the element is later
                ' omitted.
                Me.dBNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Emitted after DBName and before Password, because XmlSerializer writes properties in
        ''' declaration order. Moving property declarations reorders the elements inside the header.
        ''' </summary>
        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Becomes the Password child element of the header, in the same namespace as DBName and
        ''' Username.
        ''' </summary>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAnyAttribute requires an XmlAttribute array as its type. It is the only property in
        ''' this file that carries a serialization attribute of its own. Without it, unknown
        ''' attributes on the header element would be ignored when the header is read.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                ' Assigning Nothing clears the extra attributes, so the next serialization writes
                ' none.
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXCustomer
        
        ''' <summary>
        ''' FXCustomer is a plain record with no behaviour and no reference to any other record
        ''' type. Integer fields start at 0 and strings at Nothing. When an incoming message lacks
        ''' an Integer element, the property keeps 0, so an Id of 0 cannot be told apart from a
        ''' missing one.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' AccountId appears as an Integer in several record classes. Nothing here ties a
        ''' customer's AccountId to another object, so keeping the records consistent is up to the
        ''' code that fills them.
        ''' </summary>
        Private accountIdField As Integer
        
        Private companyNameField As String
        
        Private personField As String
        
        ''' <summary>
        ''' The element is named Addres, exactly like the property. FXMember uses Address, so XML
        ''' written for one type does not fill this value in the other.
        ''' </summary>
        Private addresField As String
        
        Private cityField As String
        
        Private mobileField As String
        
        Private phoneField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' Id is written first because it is declared first. Reordering the properties changes the
        ''' element sequence in the outgoing XML.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                ' If an incoming Id lies outside -2147483648 to 2147483647, for example
                ' 2147483648, XmlSerializer.Deserialize throws an InvalidOperationException
                ' instead of wrapping the value.
                Me.idField = value
            End Set
        End Property
        
        Public Property AccountId() As Integer
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' CompanyName is free text. Its element is omitted from the output while the value is
        ''' Nothing.
        ''' </summary>
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        Public Property Person() As String
            Get
                Return Me.personField
            End Get
            Set
                Me.personField = value
            End Set
        End Property
        
        Public Property Addres() As String
            Get
                Return Me.addresField
            End Get
            Set
                Me.addresField = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Mobile and Phone are plain strings. No format or digit check runs when they are set or
        ''' deserialized, so spaces, dashes and leading zeros are kept as given.
        ''' </summary>
        Public Property Mobile() As String
            Get
                Return Me.mobileField
            End Get
            Set
                Me.mobileField = value
            End Set
        End Property
        
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Email is stored as any string. Neither this class nor the serializer checks its shape.
        ''' </summary>
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXFriend
        
        ''' <summary>
        ''' FXFriend is a five-property record with ClientId as its Integer key and no Id property.
        ''' Its other four properties are strings that default to Nothing.
        ''' </summary>
        Private clientIdField As Integer
        
        ''' <summary>
        ''' Terminal is a String here, as in FXClient and FXMember, unlike the Integer identifiers.
        ''' A value such as 007 therefore stays 007, where an Integer would turn it into 7.
        ''' </summary>
        Private terminalField As String
        
        Private nickNameField As String
        
        Private companyNameField As String
        
        Private mobileField As String
        
        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        Public Property Terminal() As String
            Get
                Return Me.terminalField
            End Get
            Set
                Me.terminalField = value
            End Set
        End Property
        
        ''' <summary>
        ''' NickName and CompanyName are independent strings. Setting one leaves the other
        ''' unchanged.
        ''' </summary>
        Public Property NickName() As String
            Get
                Return Me.nickNameField
            End Get
            Set
                Me.nickNameField = value
            End Set
        End Property
        
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        Public Property Mobile() As String
            Get
                Return Me.mobileField
            End Get
            Set
                Me.mobileField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXClient
        
        ''' <summary>
        ''' FXClient is one flat record that mixes identifiers, names, Decimal amounts, an Integer
        ''' factor and Boolean flags. Terminal is declared first, so its element comes before Id,
        ''' unlike the other record classes, which start with Id or another key.
        ''' </summary>
        Private terminalField As String
        
        Private idField As Integer
        
        Private accountIdField As Integer
        
        ''' <summary>
        ''' ClientId is separate from Id and AccountId. All three default to 0, and nothing here
        ''' checks them against one another.
        ''' </summary>
        Private clientIdField As Integer
        
        Private nickNameField As String
        
        ''' <summary>
        ''' Client and NickName are two independent strings. Neither is derived from ClientId.
        ''' </summary>
        Private clientField As String
        
        ''' <summary>
        ''' GroupId and the Group name are stored separately. Changing GroupId does not update
        ''' Group, and the reverse is also true.
        ''' </summary>
        Private groupIdField As Integer
        
        Private groupField As String
        
        ''' <summary>
        ''' Teminat is Decimal, so amounts keep exact base-ten digits: 0.1 added three times gives
        ''' exactly 0.3, which Double arithmetic would not.
        ''' </summary>
        Private teminatField As Decimal
        
        ''' <summary>
        ''' Factor is Integer here but Decimal in FXOrder, FXParity and FXTransaction. Under Option
        ''' Strict Off, assigning a Decimal to this property compiles and rounds to even: 2.5
        ''' becomes 2 and 3.5 becomes 4.
        ''' </summary>
        Private factorField As Integer
        
        ''' <summary>
        ''' ML, MC and MS are three Decimal values, written in that order. Each stays 0 when its
        ''' element is absent from the XML.
        ''' </summary>
        Private mlField As Decimal
        
        Private mcField As Decimal
        
        Private msField As Decimal
        
        ''' <summary>
        ''' IsBuy and IsSell are independent Booleans. Nothing prevents both from being True, or
        ''' both False.
        ''' </summary>
        Private isBuyField As Boolean
        
        Private isSellField As Boolean
        
        ''' <summary>
        ''' CheckOrder is a stored flag only. This class never consults it.
        ''' </summary>
        Private checkOrderField As Boolean
        
        ''' <summary>
        ''' Currency is free text and is not checked against any list of codes.
        ''' </summary>
        Private currencyField As String
        
        ''' <summary>
        ''' IsBlocked defaults to False, so a message that omits this element yields IsBlocked =
        ''' False.
        ''' </summary>
        Private isBlockedField As Boolean
        
        Public Property Terminal() As String
            Get
                Return Me.terminalField
            End Get
            Set
                Me.terminalField = value
            End Set
        End Property
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property AccountId() As Integer
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        Public Property NickName() As String
            Get
                Return Me.nickNameField
            End Get
            Set
                Me.nickNameField = value
            End Set
        End Property
        
        Public Property Client() As String
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
        
        Public Property GroupId() As Integer
            Get
                Return Me.groupIdField
            End Get
            Set
                Me.groupIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The square brackets escape the Visual Basic keyword Group. The serialized element is
        ''' still named Group, without brackets.
        ''' </summary>
        Public Property [Group]() As String
            Get
                Return Me.groupField
            End Get
            Set
                Me.groupField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Teminat element that cannot be parsed as a decimal number makes deserialization fail;
        ''' it is not silently set to 0.
        ''' </summary>
        Public Property Teminat() As Decimal
            Get
                Return Me.teminatField
            End Get
            Set
                Me.teminatField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer writes this as an xs:int element, so fractional text such as 2.5 in an
        ''' incoming message fails to parse instead of being rounded.
        ''' </summary>
        Public Property Factor() As Integer
            Get
                Return Me.factorField
            End Get
            Set
                Me.factorField = value
            End Set
        End Property
        
        Public Property ML() As Decimal
            Get
                Return Me.mlField
            End Get
            Set
                Me.mlField = value
            End Set
        End Property
        
        Public Property MC() As Decimal
            Get
                Return Me.mcField
            End Get
            Set
                Me.mcField = value
            End Set
        End Property
        
        Public Property MS() As Decimal
            Get
                Return Me.msField
            End Get
            Set
                Me.msField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Booleans are written as true or false. On read the serializer also accepts 1 and 0.
        ''' </summary>
        Public Property IsBuy() As Boolean
            Get
                Return Me.isBuyField
            End Get
            Set
                Me.isBuyField = value
            End Set
        End Property
        
        Public Property IsSell() As Boolean
            Get
                Return Me.isSellField
            End Get
            Set
                Me.isSellField = value
            End Set
        End Property
        
        Public Property CheckOrder() As Boolean
            Get
                Return Me.checkOrderField
            End Get
            Set
                Me.checkOrderField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Currency here and FXMember.Currency share the element name, but the two types are not
        ''' linked.
        ''' </summary>
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        Public Property IsBlocked() As Boolean
            Get
                Return Me.isBlockedField
            End Get
            Set
                Me.isBlockedField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXGroup
        
        ''' <summary>
        ''' FXGroup carries its own Id and AccountId, a code and description, two Double limits, an
        ''' active flag, a creation date and a deletion flag.
        ''' </summary>
        Private idField As Integer
        
        Private accountIdField As Integer
        
        ''' <summary>
        ''' Code and Description are independent strings. No uniqueness of Code is enforced here.
        ''' </summary>
        Private codeField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' BuyLimit and SellLimit are Double here but Decimal in FXProvider. Double is binary
        ''' floating point, so 0.1 + 0.2 evaluates to 0.30000000000000004 instead of 0.3.
        ''' </summary>
        Private buyLimitField As Double
        
        Private sellLimitField As Double
        
        ''' <summary>
        ''' IsActive and IsDeleted are separate flags. A group can carry both as True, because
        ''' nothing here relates them.
        ''' </summary>
        Private isActiveField As Boolean
        
        ''' <summary>
        ''' A Date missing from the XML keeps Date.MinValue, the type's default. When written, it
        ''' becomes xs:dateTime text that includes an offset only if its Kind is Local or Utc.
        ''' </summary>
        Private insertDateField As Date
        
        ''' <summary>
        ''' IsDeleted is only a flag carried along. Nothing in this class hides or filters a record
        ''' that has it set.
        ''' </summary>
        Private isDeletedField As Boolean
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property AccountId() As Integer
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning this Double to FXProvider.BuyLimit compiles implicitly under Option Strict
        ''' Off. At run time it throws OverflowException for values beyond Decimal's range of about
        ''' 7.9 × 10^28, and for NaN or infinity.
        ''' </summary>
        Public Property BuyLimit() As Double
            Get
                Return Me.buyLimitField
            End Get
            Set
                Me.buyLimitField = value
            End Set
        End Property
        
        Public Property SellLimit() As Double
            Get
                Return Me.sellLimitField
            End Get
            Set
                Me.sellLimitField = value
            End Set
        End Property
        
        Public Property IsActive() As Boolean
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
            End Set
        End Property
        
        Public Property InsertDate() As Date
            Get
                Return Me.insertDateField
            End Get
            Set
                Me.insertDateField = value
            End Set
        End Property
        
        Public Property IsDeleted() As Boolean
            Get
                Return Me.isDeletedField
            End Get
            Set
                Me.isDeletedField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXProduct
        
        ''' <summary>
        ''' FXProduct refers to a group and a parity by Integer ids and also carries their names as
        ''' strings. The id and name copies are independent, so keeping them in step is up to
        ''' whoever fills the record.
        ''' </summary>
        Private idField As Integer
        
        Private accountIdField As Integer
        
        ''' <summary>
        ''' ProductType is free text. No set of allowed values is enforced.
        ''' </summary>
        Private productTypeField As String
        
        Private groupIdField As Integer
        
        Private groupField As String
        
        Private parityIdField As Integer
        
        Private parityField As String
        
        ''' <summary>
        ''' TDay is Integer here and in FXProvider, so both types share its range and its default of
        ''' 0 when the element is missing.
        ''' </summary>
        Private tDayField As Integer
        
        ''' <summary>
        ''' BuyMarj and SellMarj are Decimal, like the properties of the same names in FXProvider,
        ''' so values copy between the two types without conversion.
        ''' </summary>
        Private buyMarjField As Decimal
        
        Private sellMarjField As Decimal
        
        Private isActiveField As Boolean
        
        ''' <summary>
        ''' GroupActive is a separate flag from IsActive. Nothing here derives one from the other or
        ''' from an FXGroup record.
        ''' </summary>
        Private groupActiveField As Boolean
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property AccountId() As Integer
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property ProductType() As String
            Get
                Return Me.productTypeField
            End Get
            Set
                Me.productTypeField = value
            End Set
        End Property
        
        Public Property GroupId() As Integer
            Get
                Return Me.groupIdField
            End Get
            Set
                Me.groupIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same escaped name as FXClient.Group: the brackets are Visual Basic syntax only and do
        ''' not appear in the element name.
        ''' </summary>
        Public Property [Group]() As String
            Get
                Return Me.groupField
            End Get
            Set
                Me.groupField = value
            End Set
        End Property
        
        Public Property ParityId() As Integer
            Get
                Return Me.parityIdField
            End Get
            Set
                Me.parityIdField = value
            End Set
        End Property
        
        Public Property Parity() As String
            Get
                Return Me.parityField
            End Get
            Set
                Me.parityField = value
            End Set
        End Property
        
        Public Property TDay() As Integer
            Get
                Return Me.tDayField
            End Get
            Set
                Me.tDayField = value
            End Set
        End Property
        
        Public Property BuyMarj() As Decimal
            Get
                Return Me.buyMarjField
            End Get
            Set
                Me.buyMarjField = value
            End Set
        End Property
        
        Public Property SellMarj() As Decimal
            Get
                Return Me.sellMarjField
            End Get
            Set
                Me.sellMarjField = value
            End Set
        End Property
        
        Public Property IsActive() As Boolean
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
            End Set
        End Property
        
        Public Property GroupActive() As Boolean
            Get
                Return Me.groupActiveField
            End Get
            Set
                Me.groupActiveField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXMember
        
        ''' <summary>
        ''' FXMember is the widest record type in this file. It holds an Integer Id, login and
        ''' contact strings, three Booleans and two Dates. Unlike FXCustomer, it spells its address
        ''' element Address.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' UserID is a String, while FXParity.UserId is an Integer spelled with different casing.
        ''' Element names are case-sensitive, so XML for one never fills the other.
        ''' </summary>
        Private userIDField As String
        
        Private terminalField As String
        
        ''' <summary>
        ''' Password is stored and serialized as ordinary element text, in the same way as
        ''' AuthHeader.Password.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' Currency is a member-level string. FXClient and FXProvider carry their own Currency, and
        ''' nothing copies values between them.
        ''' </summary>
        Private currencyField As String
        
        Private nickNameField As String
        
        Private companyNameField As String
        
        Private personField As String
        
        Private addressField As String
        
        Private cityField As String
        
        Private mobileField As String
        
        Private phoneField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' Blocked, Trade and Provider are independent flags. Each stays False until it is set or
        ''' read as true.
        ''' </summary>
        Private blockedField As Boolean
        
        Private tradeField As Boolean
        
        Private providerField As Boolean
        
        ''' <summary>
        ''' InsertDate and ExpDate are never compared here, so an ExpDate earlier than InsertDate is
        ''' accepted as given.
        ''' </summary>
        Private insertDateField As Date
        
        Private expDateField As Date
        
        ''' <summary>
        ''' Like FXGroup.IsDeleted and FXParity.IsDeleted, this is a plain flag with no filtering
        ''' behaviour in this class.
        ''' </summary>
        Private isDeletedField As Boolean
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property
        
        Public Property Terminal() As String
            Get
                Return Me.terminalField
            End Get
            Set
                Me.terminalField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        Public Property NickName() As String
            Get
                Return Me.nickNameField
            End Get
            Set
                Me.nickNameField = value
            End Set
        End Property
        
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        Public Property Person() As String
            Get
                Return Me.personField
            End Get
            Set
                Me.personField = value
            End Set
        End Property
        
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property Mobile() As String
            Get
                Return Me.mobileField
            End Get
            Set
                Me.mobileField = value
            End Set
        End Property
        
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property Blocked() As Boolean
            Get
                Return Me.blockedField
            End Get
            Set
                Me.blockedField = value
            End Set
        End Property
        
        Public Property Trade() As Boolean
            Get
                Return Me.tradeField
            End Get
            Set
                Me.tradeField = value
            End Set
        End Property
        
        Public Property Provider() As Boolean
            Get
                Return Me.providerField
            End Get
            Set
                Me.providerField = value
            End Set
        End Property
        
        Public Property InsertDate() As Date
            Get
                Return Me.insertDateField
            End Get
            Set
                Me.insertDateField = value
            End Set
        End Property
        
        Public Property ExpDate() As Date
            Get
                Return Me.expDateField
            End Get
            Set
                Me.expDateField = value
            End Set
        End Property
        
        Public Property IsDeleted() As Boolean
            Get
                Return Me.isDeletedField
            End Get
            Set
                Me.isDeletedField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXOrder
        
        ''' <summary>
        ''' FXOrder holds a single order's fields: Integer ids and type codes, two Dates, a parity
        ''' id and name, two currency strings around Decimal amount, factor and price, free text, an
        ''' IP string and a status code.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' TicketNo is separate from Id. Both default to 0, and this class does not assign either
        ''' one.
        ''' </summary>
        Private ticketNoField As Integer
        
        Private tradeDateField As Date
        
        ''' <summary>
        ''' Valor is a second Date next to TradeDate. No ordering between the two is checked.
        ''' </summary>
        Private valorField As Date
        
        Private accountIdField As Integer
        
        Private clientIdField As Integer
        
        ''' <summary>
        ''' IsCustomer sits next to ClientId. The class stores both without checking them against
        ''' each other.
        ''' </summary>
        Private isCustomerField As Boolean
        
        ''' <summary>
        ''' TransType and OrderType are raw Integer codes. No enumeration restricts them, so any
        ''' Integer round-trips, including 0 when the element is absent.
        ''' </summary>
        Private transTypeField As Integer
        
        Private orderTypeField As Integer
        
        Private productIdField As Integer
        
        Private parityIdField As Integer
        
        Private parityField As String
        
        ''' <summary>
        ''' CurrencyA and CurrencyB come before and after Amount, Factor and Price in declaration
        ''' order, and so in the XML as well.
        ''' </summary>
        Private currencyAField As String
        
        ''' <summary>
        ''' Amount, Factor and Price are Decimal, and nothing here computes one from the others.
        ''' FXTransaction carries a Total that is stored separately.
        ''' </summary>
        Private amountField As Decimal
        
        Private factorField As Decimal
        
        Private priceField As Decimal
        
        Private currencyBField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' IpAddress is plain text. No parsing as a network address happens when it is set or read.
        ''' </summary>
        Private ipAddressField As String
        
        ''' <summary>
        ''' StatusId is a raw Integer that defaults to 0 when the element is missing.
        ''' </summary>
        Private statusIdField As Integer
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property TicketNo() As Integer
            Get
                Return Me.ticketNoField
            End Get
            Set
                Me.ticketNoField = value
            End Set
        End Property
        
        Public Property TradeDate() As Date
            Get
                Return Me.tradeDateField
            End Get
            Set
                Me.tradeDateField = value
            End Set
        End Property
        
        Public Property Valor() As Date
            Get
                Return Me.valorField
            End Get
            Set
                Me.valorField = value
            End Set
        End Property
        
        Public Property AccountId() As Integer
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        Public Property IsCustomer() As Boolean
            Get
                Return Me.isCustomerField
            End Get
            Set
                Me.isCustomerField = value
            End Set
        End Property
        
        Public Property TransType() As Integer
            Get
                Return Me.transTypeField
            End Get
            Set
                Me.transTypeField = value
            End Set
        End Property
        
        Public Property OrderType() As Integer
            Get
                Return Me.orderTypeField
            End Get
            Set
                Me.orderTypeField = value
            End Set
        End Property
        
        Public Property ProductId() As Integer
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property ParityId() As Integer
            Get
                Return Me.parityIdField
            End Get
            Set
                Me.parityIdField = value
            End Set
        End Property
        
        Public Property Parity() As String
            Get
                Return Me.parityField
            End Get
            Set
                Me.parityField = value
            End Set
        End Property
        
        Public Property CurrencyA() As String
            Get
                Return Me.currencyAField
            End Get
            Set
                Me.currencyAField = value
            End Set
        End Property
        
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        Public Property Factor() As Decimal
            Get
                Return Me.factorField
            End Get
            Set
                Me.factorField = value
            End Set
        End Property
        
        Public Property Price() As Decimal
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property
        
        Public Property CurrencyB() As String
            Get
                Return Me.currencyBField
            End Get
            Set
                Me.currencyBField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property IpAddress() As String
            Get
                Return Me.ipAddressField
            End Get
            Set
                Me.ipAddressField = value
            End Set
        End Property
        
        Public Property StatusId() As Integer
            Get
                Return Me.statusIdField
            End Get
            Set
                Me.statusIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXProvider
        
        ''' <summary>
        ''' FXProvider has no Id property of its own. Its first three properties are the Integer ids
        ''' ProductId, ClientId and ProviderId, followed by names, Decimal figures, flags and a
        ''' currency string.
        ''' </summary>
        Private productIdField As Integer
        
        Private clientIdField As Integer
        
        ''' <summary>
        ''' ProviderId and the Provider string are independent. Setting one leaves the other as it
        ''' was.
        ''' </summary>
        Private providerIdField As Integer
        
        Private providerField As String
        
        Private parityIdField As Integer
        
        ''' <summary>
        ''' Category is declared between ParityId and Parity, so its element sits between them in
        ''' the XML.
        ''' </summary>
        Private categoryField As String
        
        Private parityField As String
        
        Private tDayField As Integer
        
        Private buyMarjField As Decimal
        
        Private sellMarjField As Decimal
        
        ''' <summary>
        ''' BuyLimit and SellLimit are Decimal here but Double in FXGroup. Copying from FXGroup
        ''' compiles under Option Strict Off and converts at run time.
        ''' </summary>
        Private buyLimitField As Decimal
        
        Private sellLimitField As Decimal
        
        ''' <summary>
        ''' IsBuy and IsSell repeat FXClient's pair of flags. The two types store them separately,
        ''' and nothing here reconciles them.
        ''' </summary>
        Private isBuyField As Boolean
        
        Private isSellField As Boolean
        
        Private currencyField As String
        
        Private isActiveField As Boolean
        
        ''' <summary>
        ''' IsActive and IsBlocked are both plain flags. A provider row can be active and blocked at
        ''' once, because no rule here links them.
        ''' </summary>
        Private isBlockedField As Boolean
        
        Public Property ProductId() As Integer
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        Public Property ProviderId() As Integer
            Get
                Return Me.providerIdField
            End Get
            Set
                Me.providerIdField = value
            End Set
        End Property
        
        Public Property Provider() As String
            Get
                Return Me.providerField
            End Get
            Set
                Me.providerField = value
            End Set
        End Property
        
        Public Property ParityId() As Integer
            Get
                Return Me.parityIdField
            End Get
            Set
                Me.parityIdField = value
            End Set
        End Property
        
        Public Property Category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
            End Set
        End Property
        
        Public Property Parity() As String
            Get
                Return Me.parityField
            End Get
            Set
                Me.parityField = value
            End Set
        End Property
        
        Public Property TDay() As Integer
            Get
                Return Me.tDayField
            End Get
            Set
                Me.tDayField = value
            End Set
        End Property
        
        Public Property BuyMarj() As Decimal
            Get
                Return Me.buyMarjField
            End Get
            Set
                Me.buyMarjField = value
            End Set
        End Property
        
        Public Property SellMarj() As Decimal
            Get
                Return Me.sellMarjField
            End Get
            Set
                Me.sellMarjField = value
            End Set
        End Property
        
        Public Property BuyLimit() As Decimal
            Get
                Return Me.buyLimitField
            End Get
            Set
                Me.buyLimitField = value
            End Set
        End Property
        
        Public Property SellLimit() As Decimal
            Get
                Return Me.sellLimitField
            End Get
            Set
                Me.sellLimitField = value
            End Set
        End Property
        
        Public Property IsBuy() As Boolean
            Get
                Return Me.isBuyField
            End Get
            Set
                Me.isBuyField = value
            End Set
        End Property
        
        Public Property IsSell() As Boolean
            Get
                Return Me.isSellField
            End Get
            Set
                Me.isSellField = value
            End Set
        End Property
        
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        Public Property IsActive() As Boolean
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
            End Set
        End Property
        
        Public Property IsBlocked() As Boolean
            Get
                Return Me.isBlockedField
            End Get
            Set
                Me.isBlockedField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXParity
        
        ''' <summary>
        ''' FXParity holds codes, two currency strings, a Decimal factor and lot figures of mixed
        ''' numeric types: LotSize is Decimal, LotTick is Integer, and LotMin and LotMax are Double.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' RowNo is a separate Integer from Id. Nothing here keeps it unique or sequential.
        ''' </summary>
        Private rowNoField As Integer
        
        ''' <summary>
        ''' MetaCode, Category and Code are three independent strings, each omitted from the XML
        ''' while Nothing.
        ''' </summary>
        Private metaCodeField As String
        
        Private categoryField As String
        
        Private codeField As String
        
        Private currencyAField As String
        
        ''' <summary>
        ''' Factor is Decimal here, as in FXOrder and FXTransaction, but Integer in FXClient.
        ''' Assigning this value into FXClient.Factor rounds it to a whole number.
        ''' </summary>
        Private factorField As Decimal
        
        Private lotSizeField As Decimal
        
        Private lotTickField As Integer
        
        ''' <summary>
        ''' Nothing checks LotMin against LotMax, so a LotMin of 5 with a LotMax of 1 is stored as
        ''' given.
        ''' </summary>
        Private lotMinField As Double
        
        Private lotMaxField As Double
        
        Private currencyBField As String
        
        Private isActiveField As Boolean
        
        ''' <summary>
        ''' UserId is an Integer that defaults to 0. It is not linked to FXMember.UserID, which is a
        ''' String.
        ''' </summary>
        Private userIdField As Integer
        
        Private insertDateField As Date
        
        Private isDeletedField As Boolean
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property RowNo() As Integer
            Get
                Return Me.rowNoField
            End Get
            Set
                Me.rowNoField = value
            End Set
        End Property
        
        Public Property MetaCode() As String
            Get
                Return Me.metaCodeField
            End Get
            Set
                Me.metaCodeField = value
            End Set
        End Property
        
        Public Property Category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
            End Set
        End Property
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property CurrencyA() As String
            Get
                Return Me.currencyAField
            End Get
            Set
                Me.currencyAField = value
            End Set
        End Property
        
        Public Property Factor() As Decimal
            Get
                Return Me.factorField
            End Get
            Set
                Me.factorField = value
            End Set
        End Property
        
        Public Property LotSize() As Decimal
            Get
                Return Me.lotSizeField
            End Get
            Set
                Me.lotSizeField = value
            End Set
        End Property
        
        Public Property LotTick() As Integer
            Get
                Return Me.lotTickField
            End Get
            Set
                Me.lotTickField = value
            End Set
        End Property
        
        Public Property LotMin() As Double
            Get
                Return Me.lotMinField
            End Get
            Set
                Me.lotMinField = value
            End Set
        End Property
        
        Public Property LotMax() As Double
            Get
                Return Me.lotMaxField
            End Get
            Set
                Me.lotMaxField = value
            End Set
        End Property
        
        Public Property CurrencyB() As String
            Get
                Return Me.currencyBField
            End Get
            Set
                Me.currencyBField = value
            End Set
        End Property
        
        Public Property IsActive() As Boolean
            Get
                Return Me.isActiveField
            End Get
            Set
                Me.isActiveField = value
            End Set
        End Property
        
        Public Property UserId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property
        
        Public Property InsertDate() As Date
            Get
                Return Me.insertDateField
            End Get
            Set
                Me.insertDateField = value
            End Set
        End Property
        
        Public Property IsDeleted() As Boolean
            Get
                Return Me.isDeletedField
            End Get
            Set
                Me.isDeletedField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXTransaction
        
        ''' <summary>
        ''' FXTransaction resembles FXOrder but starts with OrderId instead of Id. It adds
        ''' AccountName, ClientName and Total, and has a single Currency in place of CurrencyA and
        ''' CurrencyB. Values do not copy between the two types automatically.
        ''' </summary>
        Private orderIdField As Integer
        
        Private ticketNoField As Integer
        
        Private tradeDateField As Date
        
        Private valorField As Date
        
        Private accountIdField As Integer
        
        ''' <summary>
        ''' AccountName and ClientName are strings stored alongside the ids. They are not looked up
        ''' from AccountId or ClientId here.
        ''' </summary>
        Private accountNameField As String
        
        Private clientIdField As Integer
        
        Private clientNameField As String
        
        Private transTypeField As Integer
        
        Private orderTypeField As Integer
        
        Private productIdField As Integer
        
        Private parityIdField As Integer
        
        Private parityField As String
        
        Private amountField As Decimal
        
        Private factorField As Decimal
        
        Private priceField As Decimal
        
        ''' <summary>
        ''' Total is stored, not calculated. With Amount 1000, Factor 1 and Price 1.25, it holds
        ''' whatever the sender wrote, which need not be 1250.
        ''' </summary>
        Private totalField As Decimal
        
        Private currencyField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' StatusId shares its name and Integer type with FXOrder.StatusId, so a value copies
        ''' directly between the two.
        ''' </summary>
        Private statusIdField As Integer
        
        Public Property OrderId() As Integer
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property TicketNo() As Integer
            Get
                Return Me.ticketNoField
            End Get
            Set
                Me.ticketNoField = value
            End Set
        End Property
        
        Public Property TradeDate() As Date
            Get
                Return Me.tradeDateField
            End Get
            Set
                Me.tradeDateField = value
            End Set
        End Property
        
        Public Property Valor() As Date
            Get
                Return Me.valorField
            End Get
            Set
                Me.valorField = value
            End Set
        End Property
        
        Public Property AccountId() As Integer
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        Public Property AccountName() As String
            Get
                Return Me.accountNameField
            End Get
            Set
                Me.accountNameField = value
            End Set
        End Property
        
        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        Public Property ClientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set
                Me.clientNameField = value
            End Set
        End Property
        
        Public Property TransType() As Integer
            Get
                Return Me.transTypeField
            End Get
            Set
                Me.transTypeField = value
            End Set
        End Property
        
        Public Property OrderType() As Integer
            Get
                Return Me.orderTypeField
            End Get
            Set
                Me.orderTypeField = value
            End Set
        End Property
        
        Public Property ProductId() As Integer
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property ParityId() As Integer
            Get
                Return Me.parityIdField
            End Get
            Set
                Me.parityIdField = value
            End Set
        End Property
        
        Public Property Parity() As String
            Get
                Return Me.parityField
            End Get
            Set
                Me.parityField = value
            End Set
        End Property
        
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        Public Property Factor() As Decimal
            Get
                Return Me.factorField
            End Get
            Set
                Me.factorField = value
            End Set
        End Property
        
        Public Property Price() As Decimal
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property
        
        Public Property Total() As Decimal
            Get
                Return Me.totalField
            End Get
            Set
                Me.totalField = value
            End Set
        End Property
        
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property StatusId() As Integer
            Get
                Return Me.statusIdField
            End Get
            Set
                Me.statusIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXTV
        
        ''' <summary>
        ''' FXTV holds two strings, both Nothing until they are set or read from XML.
        ''' </summary>
        Private channelField As String
        
        ''' <summary>
        ''' MMSUrl is kept as a plain String. No URI parsing or check runs when it is set or read.
        ''' </summary>
        Private mMSUrlField As String
        
        Public Property Channel() As String
            Get
                Return Me.channelField
            End Get
            Set
                Me.channelField = value
            End Set
        End Property
        
        Public Property MMSUrl() As String
            Get
                Return Me.mMSUrlField
            End Get
            Set
                Me.mMSUrlField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class FXDB
        
        ''' <summary>
        ''' FXDB's Id is a String, unlike the Integer Id properties elsewhere, so an identifier such
        ''' as 01 keeps its leading zero.
        ''' </summary>
        Private idField As String
        
        Private providerField As String
        
        ''' <summary>
        ''' This DBName is separate from AuthHeader.DBName. Copying a chosen value into the header
        ''' is left to the calling code.
        ''' </summary>
        Private dBNameField As String
        
        Private dPEServerField As String
        
        ''' <summary>
        ''' PortNo accepts any Integer and is 0 when the element is missing. Values outside the TCP
        ''' port range 0 to 65535, such as 70000, are stored unchanged.
        ''' </summary>
        Private portNoField As Integer
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Provider() As String
            Get
                Return Me.providerField
            End Get
            Set
                Me.providerField = value
            End Set
        End Property
        
        Public Property DBName() As String
            Get
                Return Me.dBNameField
            End Get
            Set
                Me.dBNameField = value
            End Set
        End Property
        
        Public Property DPEServer() As String
            Get
                Return Me.dPEServerField
            End Get
            Set
                Me.dPEServerField = value
            End Set
        End Property
        
        Public Property PortNo() As Integer
            Get
                Return Me.portNoField
            End Get
            Set
                Me.portNoField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array handed in by the code that completes the asynchronous request. Only index 0
        ''' is read, as the web method's return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to code in the same assembly, so event handlers only receive
        ''' instances. The exception, cancelled and userState arguments go to
        ''' AsyncCompletedEventArgs, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept by reference, not copied.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException that wraps Error if the call failed, or an
                ' InvalidOperationException if it was cancelled. Result therefore never returns a
                ' value from a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Converted at run time with Visual Basic string conversion, so a Nothing element
                ' comes back as Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Same construction pattern as GetVersionCompletedEventArgs. Only the element type that
        ''' Result casts to differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Date
            Get
                Me.RaiseExceptionIfNecessary
                ' Visual Basic converts a Nothing element to the Date default, Date.MinValue,
                ' instead of throwing.
                Return CType(Me.results(0),Date)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GETALLDBCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Each read of Result repeats the error check and returns the same array reference. A
            ' handler that changes an element therefore changes it for every other reader of these
            ' arguments.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As FXDB()
            Get
                Me.RaiseExceptionIfNecessary
                ' This is an array cast. Nothing passes through as Nothing, and an element of
                ' another type raises InvalidCastException, so check for Nothing before indexing.
                Return CType(Me.results(0),FXDB())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class ChangeDBCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Visual Basic converts a Nothing element to False here, so a missing value reads
                ' as False rather than throwing.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetTVListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As FXTV()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the deserialized FXTV array. Reading Result again does not re-run the
                ' request and yields the same array.
                Return CType(Me.results(0),FXTV())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetTransactionListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result is typed as an FXTransaction array, like
        ''' GetTransactionReportsCompletedEventArgs.Result, so handlers for both events can share
        ''' the code that processes it.
        ''' </summary>
        Public ReadOnly Property Result() As FXTransaction()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FXTransaction())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetTransactionReportsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same element type and casting behaviour as GetTransactionListCompletedEventArgs. The two
        ''' classes differ only in which completed request supplies the array.
        ''' </summary>
        Public ReadOnly Property Result() As FXTransaction()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FXTransaction())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1586.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' As with GetVersion, the String conversion happens on every read. An error or
                ' cancellation is rethrown before the conversion, on every read.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace

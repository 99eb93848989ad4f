Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLPART
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Enum Container
        
        '''<remarks/>
        jug
        
        '''<remarks/>
        bottle
        
        '''<remarks/>
        tube
        
        '''<remarks/>
        drum
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/commonPart")>  _
    Public Enum ItemTypeType
        
        '''<remarks/>
        A
        
        '''<remarks/>
        NA
        
        '''<remarks/>
        L
        
        '''<remarks/>
        S
        
        '''<remarks/>
        REC
        
        '''<remarks/>
        TSB
        
        '''<remarks/>
        REP
        
        '''<remarks/>
        T
        
        '''<remarks/>
        VSD
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/vehicle", IncludeInSchema:=false)>  _
    Public Enum ItemsChoiceType
        
        '''<remarks/>
        aspiration
        
        '''<remarks/>
        bedConfig
        
        '''<remarks/>
        bedLength
        
        '''<remarks/>
        bedType
        
        '''<remarks/>
        bodyNumDoors
        
        '''<remarks/>
        bodyStyleConfig
        
        '''<remarks/>
        bodyType
        
        '''<remarks/>
        brakeABS
        
        '''<remarks/>
        brakeConfig
        
        '''<remarks/>
        brakeSystem
        
        '''<remarks/>
        cylinderHeadType
        
        '''<remarks/>
        driveType
        
        '''<remarks/>
        engineBase
        
        '''<remarks/>
        engineConfig
        
        '''<remarks/>
        engineDesignation
        
        '''<remarks/>
        engineMfr
        
        '''<remarks/>
        engineVIN
        
        '''<remarks/>
        engineVersion
        
        '''<remarks/>
        frontBrakeType
        
        '''<remarks/>
        frontSpringType
        
        '''<remarks/>
        fuelDeliverySubType
        
        '''<remarks/>
        fuelDeliveryType
        
        '''<remarks/>
        fuelSystemControlType
        
        '''<remarks/>
        fuelSystemDesign
        
        '''<remarks/>
        fuelType
        
        '''<remarks/>
        ignitionSystemType
        
        '''<remarks/>
        make
        
        '''<remarks/>
        mfrBodyCode
        
        '''<remarks/>
        model
        
        '''<remarks/>
        rearBrakeType
        
        '''<remarks/>
        rearSpringType
        
        '''<remarks/>
        region
        
        '''<remarks/>
        springTypeConfig
        
        '''<remarks/>
        steeringConfig
        
        '''<remarks/>
        steeringSystem
        
        '''<remarks/>
        steeringType
        
        '''<remarks/>
        submodel
        
        '''<remarks/>
        transmission
        
        '''<remarks/>
        transmissionControlType
        
        '''<remarks/>
        transmissionElecControlled
        
        '''<remarks/>
        transmissionMfr
        
        '''<remarks/>
        transmissionMfrCode
        
        '''<remarks/>
        transmissionNumSpeeds
        
        '''<remarks/>
        transmissionType
        
        '''<remarks/>
        valves
        
        '''<remarks/>
        vehicle
        
        '''<remarks/>
        vehicleConfig
        
        '''<remarks/>
        wheelBase
        
        '''<remarks/>
        year
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Enum LocationType
        
        '''<remarks/>
        dc
        
        '''<remarks/>
        ss
        
        '''<remarks/>
        sn
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class Items
        
        ''' <summary>
        ''' Holds the reply's labor, part, system diagram and tire entries in one mixed array, which
        ''' is what findItemsByCategory and findItemsByItemType return. Readers must test each
        ''' entry's type before casting, and the array is Nothing when the reply has none of these
        ''' elements.
        ''' </summary>
        Private items1Field() As Object
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("laborItem", GetType(LaborItem)),  _
         System.Xml.Serialization.XmlElementAttribute("partItem", GetType(PartItem)),  _
         System.Xml.Serialization.XmlElementAttribute("systemDiagramItem", GetType(SystemDiagramItem)),  _
         System.Xml.Serialization.XmlElementAttribute("tire", GetType(Tire))>  _
        Public Property Items1() As Object()
            Get
                ' Each entry is a LaborItem, PartItem, SystemDiagramItem or Tire, written as a
                ' laborItem, partItem, systemDiagramItem or tire element in document order.
                Return Me.items1Field
            End Get
            Set
                ' Replaces the whole array. On serialization each entry's runtime type picks its
                ' element name, so an entry that is not one of the four listed types cannot be
                ' written.
                Me.items1Field = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class Part
        
        ''' <summary>
        ''' Identifies the part by its line and number pair. It is Nothing when the reply has no id
        ''' element, and then no id element is written back.
        ''' </summary>
        Private idField As PartId
        
        ''' <summary>
        ''' Part description, written as an XML normalizedString, while manufacturer below is
        ''' declared as a token.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Manufacturer text as received, declared as an XML token.
        ''' </summary>
        Private manufacturerField As String
        
        ''' <summary>
        ''' Prices, per-car quantity, images, notes and stock locations live in this one Information
        ''' object rather than on Part itself. Reading a price therefore means checking information
        ''' for Nothing first, then the price member.
        ''' </summary>
        Private informationField As Information
        
        ''' <summary>
        ''' Each alternate is an AddlPartInformation, which carries id, description, manufacturer
        ''' and information but no alternate or supersession lists of its own. Alternates therefore
        ''' go only one level deep.
        ''' </summary>
        Private alternateField() As AddlPartInformation
        
        ''' <summary>
        ''' Same shape as alternate but filled from supersession elements, kept as a separate list
        ''' in reply order; Nothing when there are none.
        ''' </summary>
        Private supersessionField() As AddlPartInformation
        
        '''<remarks/>
        Public Property id() As PartId
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property manufacturer() As String
            Get
                Return Me.manufacturerField
            End Get
            Set
                Me.manufacturerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property information() As Information
            Get
                ' Returns Nothing when the reply carried no information element for this part.
                Return Me.informationField
            End Get
            Set
                Me.informationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("alternate")>  _
        Public Property alternate() As AddlPartInformation()
            Get
                ' The array is returned as stored, so changes to its entries show up in this Part.
                Return Me.alternateField
            End Get
            Set
                Me.alternateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("supersession")>  _
        Public Property supersession() As AddlPartInformation()
            Get
                Return Me.supersessionField
            End Get
            Set
                Me.supersessionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class AddlPartInformation
        
        ''' <summary>
        ''' Uses the same PartId type as Part, so an alternate or superseding part is identified by
        ''' the same line and number pair.
        ''' </summary>
        Private idField As PartId
        
        ''' <summary>
        ''' Description as a normalizedString, matching Part.description.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Manufacturer as a token, matching Part.manufacturer.
        ''' </summary>
        Private manufacturerField As String
        
        ''' <summary>
        ''' The same Information type Part uses, so each alternate or superseding part can carry its
        ''' own prices, notes and locations.
        ''' </summary>
        Private informationField As Information
        
        '''<remarks/>
        Public Property id() As PartId
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property manufacturer() As String
            Get
                Return Me.manufacturerField
            End Get
            Set
                Me.manufacturerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property information() As Information
            Get
                Return Me.informationField
            End Get
            Set
                Me.informationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class PartItem
        
        ''' <summary>
        ''' Written as the itemType element ahead of the part list. LaborItem has a member of the
        ''' same name and type, but code walking Items1 must still cast to PartItem or LaborItem
        ''' before reading it.
        ''' </summary>
        Private itemTypeField As ItemType
        
        ''' <summary>
        ''' Zero or more part elements, one Part each, kept in reply order; Nothing when none came
        ''' back.
        ''' </summary>
        Private partField() As Part
        
        '''<remarks/>
        Public Property itemType() As ItemType
            Get
                Return Me.itemTypeField
            End Get
            Set
                Me.itemTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("part")>  _
        Public Property part() As Part()
            Get
                Return Me.partField
            End Get
            Set
                Me.partField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class LaborItem
        
        ''' <summary>
        ''' Item type for this labor entry, written before the three operation lists.
        ''' </summary>
        Private itemTypeField As ItemType
        
        ''' <summary>
        ''' The three Operation lists below share one type and are told apart only by their element
        ''' names: operation, additional and combination. Which list an entry sits in is the only
        ''' record of its role.
        ''' </summary>
        Private operationField() As Operation
        
        ''' <summary>
        ''' Filled from additional elements only; an entry moved into another list would be written
        ''' under that list's element name.
        ''' </summary>
        Private additionalField() As Operation
        
        ''' <summary>
        ''' Filled from combination elements, in reply order; Nothing when the reply has none.
        ''' </summary>
        Private combinationField() As Operation
        
        '''<remarks/>
        Public Property itemType() As ItemType
            Get
                Return Me.itemTypeField
            End Get
            Set
                Me.itemTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("operation")>  _
        Public Property operation() As Operation()
            Get
                Return Me.operationField
            End Get
            Set
                Me.operationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("additional")>  _
        Public Property additional() As Operation()
            Get
                Return Me.additionalField
            End Get
            Set
                Me.additionalField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("combination")>  _
        Public Property combination() As Operation()
            Get
                Return Me.combinationField
            End Get
            Set
                Me.combinationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class Operation
        
        ''' <summary>
        ''' Operation description, declared as an XML normalizedString.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Kept as a token string rather than an enum, so any value the service sends is preserved
        ''' without a mapping step.
        ''' </summary>
        Private typeField As String
        
        ''' <summary>
        ''' No XML data type is set, so this is a plain string element.
        ''' </summary>
        Private skillField As String
        
        ''' <summary>
        ''' A Decimal with no "specified" flag: it is always written, and reads as 0 when the
        ''' element is missing. An operation with no labor value therefore looks the same as one
        ''' with a labor value of 0.
        ''' </summary>
        Private laborField As Decimal
        
        ''' <summary>
        ''' Zero or more note elements attached to this operation.
        ''' </summary>
        Private noteField() As Note
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="normalizedString")>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property skill() As String
            Get
                Return Me.skillField
            End Get
            Set
                Me.skillField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property labor() As Decimal
            Get
                Return Me.laborField
            End Get
            Set
                Me.laborField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("note")>  _
        Public Property note() As Note()
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class PartId
        
        ''' <summary>
        ''' Product line part of the identifier, declared as a token.
        ''' </summary>
        Private lineField As String
        
        ''' <summary>
        ''' Part number within the line, kept as text so leading zeros or letters survive.
        ''' </summary>
        Private numberField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property line() As String
            Get
                Return Me.lineField
            End Get
            Set
                Me.lineField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class Information
        
        ''' <summary>
        ''' A reference that stays Nothing when the reply omits listPrice, and a Nothing value is
        ''' left out when written. For example, a part with only a buyPrice yields a non-Nothing
        ''' buyPrice and a Nothing listPrice and corePrice.
        ''' </summary>
        Private listPriceField As CurrencyAmount
        
        ''' <summary>
        ''' Declared as a positiveInteger element but held as text, so this class does not parse or
        ''' range-check it.
        ''' </summary>
        Private perCarQuantityField As String
        
        ''' <summary>
        ''' Kept apart from listPrice so both can be shown side by side; each one is Nothing when
        ''' absent.
        ''' </summary>
        Private buyPriceField As CurrencyAmount
        
        ''' <summary>
        ''' Core price, handled the same way as the other two prices: Nothing when absent and left
        ''' out when written.
        ''' </summary>
        Private corePriceField As CurrencyAmount
        
        ''' <summary>
        ''' One Image per image element; each holds only a uri.
        ''' </summary>
        Private imageField() As Image
        
        ''' <summary>
        ''' Notes on the part's information, separate from the notes kept on each Operation.
        ''' </summary>
        Private noteField() As Note
        
        ''' <summary>
        ''' One Location per location element, in reply order; each gives a quantity, a location
        ''' type, a description and a delivery estimate.
        ''' </summary>
        Private locationField() As Location
        
        '''<remarks/>
        Public Property listPrice() As CurrencyAmount
            Get
                Return Me.listPriceField
            End Get
            Set
                Me.listPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property perCarQuantity() As String
            Get
                Return Me.perCarQuantityField
            End Get
            Set
                Me.perCarQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property buyPrice() As CurrencyAmount
            Get
                Return Me.buyPriceField
            End Get
            Set
                Me.buyPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property corePrice() As CurrencyAmount
            Get
                Return Me.corePriceField
            End Get
            Set
                Me.corePriceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("image")>  _
        Public Property image() As Image()
            Get
                Return Me.imageField
            End Get
            Set
                Me.imageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("note")>  _
        Public Property note() As Note()
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("location")>  _
        Public Property location() As Location()
            Get
                Return Me.locationField
            End Get
            Set
                Me.locationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Class CurrencyAmount
        
        ''' <summary>
        ''' A Decimal with no "specified" flag, so it is always written and reads as 0 when missing.
        ''' This class carries no currency code.
        ''' </summary>
        Private amountField As Decimal
        
        '''<remarks/>
        Public Property amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Class Image
        
        ''' <summary>
        ''' Held as a string declared as an XML anyURI and not parsed into a Uri here, so relative
        ''' and absolute forms pass through unchanged.
        ''' </summary>
        Private uriField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="anyURI")>  _
        Public Property uri() As String
            Get
                Return Me.uriField
            End Get
            Set
                Me.uriField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class Location
        
        ''' <summary>
        ''' Quantity held as the text of a nonNegativeInteger element; callers convert it before
        ''' doing arithmetic.
        ''' </summary>
        Private quantityField As String
        
        ''' <summary>
        ''' Always written, since there is no "specified" flag. If never set, it holds dc, the first
        ''' LocationType member with value 0.
        ''' </summary>
        Private typeField As LocationType
        
        ''' <summary>
        ''' Free-text name of the location, declared as a token.
        ''' </summary>
        Private locationDescriptionField As String
        
        ''' <summary>
        ''' Kept as a token string and not parsed into a date or duration by this class.
        ''' </summary>
        Private deliveryEstimateField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property type() As LocationType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property locationDescription() As String
            Get
                Return Me.locationDescriptionField
            End Get
            Set
                Me.locationDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property deliveryEstimate() As String
            Get
                Return Me.deliveryEstimateField
            End Get
            Set
                Me.deliveryEstimateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/part")>  _
    Public Class ItemRequest
        
        ''' <summary>
        ''' Id of the requested item type, held as the text of an XML integer element.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Always written. If never set, it holds A, the first ItemTypeType member, so a request
        ''' built without setting type asks for A.
        ''' </summary>
        Private typeField As ItemTypeType
        
        ''' <summary>
        ''' A single position number as text, declared as nonNegativeInteger.
        ''' </summary>
        Private positionField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property type() As ItemTypeType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property position() As String
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/common")>  _
    Public Class Measurement
        
        ''' <summary>
        ''' A Decimal that is always written; it reads as 0 when the element is missing.
        ''' </summary>
        Private valueField As Decimal
        
        ''' <summary>
        ''' Unit for value; there is no "specified" flag, so it is always written alongside value.
        ''' </summary>
        Private unitField As UOM
        
        '''<remarks/>
        Public Property value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property unit() As UOM
            Get
                Return Me.unitField
            End Get
            Set
                Me.unitField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class findItemsByCategoryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of findItemsByCategory; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly can create these.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Items
            Get
                ' Throws if the call failed or was cancelled, so the cast below only runs after
                ' success.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the reply's Items object with its mixed entry array.
                Return CType(Me.results(0),Items)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class findItemsByItemTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of findItemsByItemType; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Items
            Get
                ' Throws for a failed or cancelled call before any cast is attempted.
                Me.RaiseExceptionIfNecessary
                ' Returns the same Items shape as findItemsByCategoryCompletedEventArgs.Result.
                Return CType(Me.results(0),Items)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class searchPartNumbersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results of searchPartNumbers; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly can create these.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Part()
            Get
                ' Throws when the search failed or was cancelled, so a caller never sees a partial
                ' array.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the Part array returned by the search.
                Return CType(Me.results(0),Part())
            End Get
        End Property
    End Class
    

End Namespace

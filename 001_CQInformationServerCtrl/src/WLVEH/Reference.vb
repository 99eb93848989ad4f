' Defines the XML-serializable data shapes of a vehicle lookup service and the completion
' arguments for its asynchronous calls. XmlSerializer maps each public property to a child element
' in both directions. Description holds a vehicle's attributes as plain strings, plus three
' repeating lists of CompoundDescription value-and-unit entries. VehicleDescription pairs a
' Vehicle with a Description, and ACESOptions carries a mixed list of simple and compound option
' entries. Each completed-event class keeps the untyped results array of one finished call. It
' hands back entries by fixed position only after checking that the call neither failed nor was
' cancelled.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WLVEH
    
    ''' <summary>
    ''' Serializable lets binary formatters copy the private fields, and XmlType places the class in
    ''' the vehicle types XML namespace. DebuggerStepThrough makes the debugger step over the many
    ''' one-line accessors below instead of stopping in each.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Public Class Description
        
        ''' <summary>
        ''' Every scalar attribute here is kept as a String, including years, door counts and speed
        ''' counts, so a year of 2004 travels as the text "2004" and callers must parse it
        ''' themselves. Each field starts as Nothing, and XmlSerializer writes no element for a
        ''' Nothing string, so unset attributes are simply absent from the XML.
        ''' </summary>
        Private yearField As String
        
        Private makeField As String
        
        Private modelField As String
        
        Private submodelField As String
        
        Private regionField As String
        
        ''' <summary>
        ''' Unlike the single-valued string attributes, this field holds any number of
        ''' value-and-unit entries, one CompoundDescription per entry; Nothing means no bedLength
        ''' elements at all.
        ''' </summary>
        Private bedLengthField() As CompoundDescription
        
        Private bedTypeField As String
        
        Private bodyNumDoorsField As String
        
        Private bodyTypeField As String
        
        Private driveTypeField As String
        
        Private mfrBodyCodeField As String
        
        ''' <summary>
        ''' Repeating list like bedLengthField, serialized as one wheelBase element per entry.
        ''' </summary>
        Private wheelBaseField() As CompoundDescription
        
        Private frontBrakeTypeField As String
        
        Private rearBrakeTypeField As String
        
        Private brakeSystemField As String
        
        Private brakeABSField As String
        
        Private frontSpringTypeField As String
        
        Private rearSpringTypeField As String
        
        Private steeringTypeField As String
        
        Private steeringSystemField As String
        
        Private engineDesignationField As String
        
        Private engineVINField As String
        
        Private valvesField As String
        
        ''' <summary>
        ''' Third and last repeating list in this class; its entries may also carry the optional
        ''' ebField value of CompoundDescription.
        ''' </summary>
        Private engineBaseField() As CompoundDescription
        
        Private fuelDeliveryTypeField As String
        
        Private fuelDeliverySubTypeField As String
        
        Private fuelSystemControlTypeField As String
        
        Private fuelSystemDesignField As String
        
        Private aspirationField As String
        
        Private cylinderHeadTypeField As String
        
        Private fuelTypeField As String
        
        Private ignitionSystemTypeField As String
        
        Private engineMfrField As String
        
        Private engineVersionField As String
        
        Private transmissionTypeField As String
        
        Private transmissionNumSpeedsField As String
        
        Private transmissionControlTypeField As String
        
        Private transmissionMfrCodeField As String
        
        Private transmissionMfrField As String
        
        ''' <summary>
        ''' XmlSerializer writes elements in the order the properties are declared below, so moving
        ''' a property changes the element sequence sent and expected on the wire.
        ''' </summary>
        Private transmissionElecControlledField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property year() As String
            Get
                ' Returns the stored text unchanged; the token data type only marks the element as
                ' xs:token in the schema, and no trimming or checking happens in this class.
                Return Me.yearField
            End Get
            Set
                ' Accepts any string without validation: an empty string still yields an empty
                ' year element, while Nothing yields none.
                Me.yearField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property make() As String
            Get
                ' Plain pass-through like year; the same holds for every String property of this
                ' class.
                Return Me.makeField
            End Get
            Set
                Me.makeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property model() As String
            Get
                Return Me.modelField
            End Get
            Set
                ' The setter keeps the reference it is given, so the last assignment wins and
                ' nothing is merged.
                Me.modelField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property submodel() As String
            Get
                Return Me.submodelField
            End Get
            Set
                Me.submodelField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property region() As String
            Get
                ' Region is free text here; no list of allowed values is enforced by this class.
                Return Me.regionField
            End Get
            Set
                Me.regionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("bedLength")>  _
        Public Property bedLength() As CompoundDescription()
            Get
                ' Hands out the stored array itself, not a copy, so changes the caller makes to
                ' its entries change this Description too.
                Return Me.bedLengthField
            End Get
            Set
                ' Because XmlElement names the element directly with no array wrapper, entries are
                ' written as repeated bedLength siblings: two entries give two bedLength elements,
                ' and Nothing or an empty array gives none. On read, the sibling elements are
                ' gathered back into this array in document order.
                Me.bedLengthField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property bedType() As String
            Get
                Return Me.bedTypeField
            End Get
            Set
                Me.bedTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property bodyNumDoors() As String
            Get
                ' The door count arrives as text, for example "4", and is not converted to a
                ' number here.
                Return Me.bodyNumDoorsField
            End Get
            Set
                Me.bodyNumDoorsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property bodyType() As String
            Get
                Return Me.bodyTypeField
            End Get
            Set
                Me.bodyTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property driveType() As String
            Get
                Return Me.driveTypeField
            End Get
            Set
                Me.driveTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property mfrBodyCode() As String
            Get
                Return Me.mfrBodyCodeField
            End Get
            Set
                Me.mfrBodyCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("wheelBase")>  _
        Public Property wheelBase() As CompoundDescription()
            Get
                ' Same live-array behaviour as bedLength: the caller receives the stored array,
                ' not a copy.
                Return Me.wheelBaseField
            End Get
            Set
                ' Written as repeated wheelBase elements, one per entry, with no wrapper element
                ' around them.
                Me.wheelBaseField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property frontBrakeType() As String
            Get
                Return Me.frontBrakeTypeField
            End Get
            Set
                Me.frontBrakeTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property rearBrakeType() As String
            Get
                Return Me.rearBrakeTypeField
            End Get
            Set
                Me.rearBrakeTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property brakeSystem() As String
            Get
                Return Me.brakeSystemField
            End Get
            Set
                Me.brakeSystemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property brakeABS() As String
            Get
                Return Me.brakeABSField
            End Get
            Set
                Me.brakeABSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property frontSpringType() As String
            Get
                Return Me.frontSpringTypeField
            End Get
            Set
                Me.frontSpringTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property rearSpringType() As String
            Get
                Return Me.rearSpringTypeField
            End Get
            Set
                Me.rearSpringTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property steeringType() As String
            Get
                Return Me.steeringTypeField
            End Get
            Set
                Me.steeringTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property steeringSystem() As String
            Get
                Return Me.steeringSystemField
            End Get
            Set
                Me.steeringSystemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property engineDesignation() As String
            Get
                Return Me.engineDesignationField
            End Get
            Set
                Me.engineDesignationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property engineVIN() As String
            Get
                ' Returned exactly as received; no format or length check is applied.
                Return Me.engineVINField
            End Get
            Set
                Me.engineVINField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property valves() As String
            Get
                Return Me.valvesField
            End Get
            Set
                Me.valvesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("engineBase")>  _
        Public Property engineBase() As CompoundDescription()
            Get
                ' Returns the stored array; Nothing when the engineBase element was absent from
                ' the XML that was read.
                Return Me.engineBaseField
            End Get
            Set
                ' Entries are serialized as sibling engineBase elements, each with whatever of
                ' ebField, value and uom it carries.
                Me.engineBaseField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property fuelDeliveryType() As String
            Get
                Return Me.fuelDeliveryTypeField
            End Get
            Set
                Me.fuelDeliveryTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property fuelDeliverySubType() As String
            Get
                Return Me.fuelDeliverySubTypeField
            End Get
            Set
                Me.fuelDeliverySubTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property fuelSystemControlType() As String
            Get
                Return Me.fuelSystemControlTypeField
            End Get
            Set
                Me.fuelSystemControlTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property fuelSystemDesign() As String
            Get
                Return Me.fuelSystemDesignField
            End Get
            Set
                Me.fuelSystemDesignField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property aspiration() As String
            Get
                Return Me.aspirationField
            End Get
            Set
                Me.aspirationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property cylinderHeadType() As String
            Get
                Return Me.cylinderHeadTypeField
            End Get
            Set
                Me.cylinderHeadTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property fuelType() As String
            Get
                Return Me.fuelTypeField
            End Get
            Set
                Me.fuelTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property ignitionSystemType() As String
            Get
                Return Me.ignitionSystemTypeField
            End Get
            Set
                Me.ignitionSystemTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property engineMfr() As String
            Get
                Return Me.engineMfrField
            End Get
            Set
                Me.engineMfrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property engineVersion() As String
            Get
                Return Me.engineVersionField
            End Get
            Set
                Me.engineVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property transmissionType() As String
            Get
                Return Me.transmissionTypeField
            End Get
            Set
                Me.transmissionTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property transmissionNumSpeeds() As String
            Get
                ' The number of speeds is text, for example "5", and needs parsing before any
                ' arithmetic.
                Return Me.transmissionNumSpeedsField
            End Get
            Set
                Me.transmissionNumSpeedsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property transmissionControlType() As String
            Get
                Return Me.transmissionControlTypeField
            End Get
            Set
                Me.transmissionControlTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property transmissionMfrCode() As String
            Get
                Return Me.transmissionMfrCodeField
            End Get
            Set
                Me.transmissionMfrCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property transmissionMfr() As String
            Get
                Return Me.transmissionMfrField
            End Get
            Set
                Me.transmissionMfrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property transmissionElecControlled() As String
            Get
                ' Kept as a string rather than a Boolean, so any text the service sends is
                ' accepted as is.
                Return Me.transmissionElecControlledField
            End Get
            Set
                ' Last element in the declared sequence; add new properties with the element order
                ' in mind.
                Me.transmissionElecControlledField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Public Class CompoundDescription
        
        ''' <summary>
        ''' Optional value whose presence in the XML is governed by ebFieldFieldSpecified, not by
        ''' the field itself.
        ''' </summary>
        Private ebFieldField As EngineBase
        
        ''' <summary>
        ''' XmlSerializer links the ebField property to ebFieldSpecified by name: while the flag is
        ''' False the ebField element is left out on write, and on read the flag is set to True when
        ''' the element appears. Setting ebField without setting the flag therefore sends nothing.
        ''' </summary>
        Private ebFieldFieldSpecified As Boolean
        
        ''' <summary>
        ''' The measured or described value as text, for example "6.5"; it has no unit of its own,
        ''' and uom supplies one when present.
        ''' </summary>
        Private valueField As String
        
        ''' <summary>
        ''' As a value-type field, the unit can never be Nothing, so uomFieldSpecified is what
        ''' records whether a unit is really present.
        ''' </summary>
        Private uomField As UOM
        
        Private uomFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property ebField() As EngineBase
            Get
                ' No XmlElement attribute is given, so the element name is the property name
                ' itself, ebField.
                Return Me.ebFieldField
            End Get
            Set
                ' Assigning here does not mark the value as present; set ebFieldSpecified to True
                ' as well, or the element is dropped on write.
                Me.ebFieldField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ebFieldSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag out of the XML; it exists only to steer whether
                ' ebField is written and to report whether it was read.
                Return Me.ebFieldFieldSpecified
            End Get
            Set
                ' Setting False suppresses the ebField element on the next write, even if a value
                ' is stored.
                Me.ebFieldFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property value() As String
            Get
                ' Returns the token text untouched; Nothing when the element was missing.
                Return Me.valueField
            End Get
            Set
                ' Any string is accepted, and a Nothing value produces no value element.
                Me.valueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property uom() As UOM
            Get
                ' Meaningful only when uomSpecified is True; otherwise it holds the enum's
                ' default.
                Return Me.uomField
            End Get
            Set
                ' As with ebField, assigning a unit does not publish it until uomSpecified is
                ' True.
                Me.uomField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property uomSpecified() As Boolean
            Get
                ' True after a read only if a uom element was present; never serialized itself.
                Return Me.uomFieldSpecified
            End Get
            Set
                ' False makes the next write omit the uom element, whatever unit is stored.
                Me.uomFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/services/vehicle")>  _
    Public Class VehicleDescription
        
        ''' <summary>
        ''' The vehicle part of the pair, written as a vehicle element; Nothing omits it.
        ''' </summary>
        Private vehicleField As Vehicle
        
        ''' <summary>
        ''' Attribute details paired with vehicle; this class lives in a different XML namespace
        ''' from the type classes above, so its serialized element is qualified differently.
        ''' </summary>
        Private descriptionField As Description
        
        '''<remarks/>
        Public Property vehicle() As Vehicle
            Get
                ' Returns the stored reference; no copy is made.
                Return Me.vehicleField
            End Get
            Set
                Me.vehicleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property description() As Description
            Get
                ' Returns the same Description object that was assigned or read, so edits through
                ' it affect this pair.
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Public Class ACESCompoundOption
        
        ''' <summary>
        ''' Identifier declared as xs:nonNegativeInteger but held as a String, so "42" stays text
        ''' and no range check happens here.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Compound options repeat description elements, one CompoundDescription per value-and-unit
        ''' entry, unlike ACESSimpleOption's single string.
        ''' </summary>
        Private descriptionField() As CompoundDescription
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property id() As String
            Get
                ' Returned as text; parse it to compare numerically, since string order puts "10"
                ' before "9".
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("description")>  _
        Public Property description() As CompoundDescription()
            Get
                ' The stored array itself; Nothing when no description elements were read.
                Return Me.descriptionField
            End Get
            Set
                ' Each entry becomes a sibling description element with no wrapper.
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Public Class ACESSimpleOption
        
        ''' <summary>
        ''' Same nonNegativeInteger-as-String convention as ACESCompoundOption.id.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' A single token-typed text description, where the compound form uses a list of
        ''' value-and-unit entries.
        ''' </summary>
        Private descriptionField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="token")>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.lordarel.com/2006/types/vehicle")>  _
    Public Class ACESOptions
        
        ''' <summary>
        ''' The attribute these options belong to; its type is not defined in this file.
        ''' </summary>
        Private attributeField As ACESAttribute
        
        ''' <summary>
        ''' Mixed list whose entries are ACESCompoundOption or ACESSimpleOption objects, kept as
        ''' Object so both kinds share one ordered array.
        ''' </summary>
        Private itemsField() As Object
        
        '''<remarks/>
        Public Property attribute() As ACESAttribute
            Get
                ' Returns the stored reference; Nothing when no attribute element was read.
                Return Me.attributeField
            End Get
            Set
                Me.attributeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("compound", GetType(ACESCompoundOption)),  _
         System.Xml.Serialization.XmlElementAttribute("simple", GetType(ACESSimpleOption))>  _
        Public Property Items() As Object()
            Get
                ' On read, compound elements become ACESCompoundOption and simple elements become
                ' ACESSimpleOption, interleaved in document order; callers must test each entry's
                ' type before casting.
                Return Me.itemsField
            End Get
            Set
                ' On write, the element name is chosen from each entry's runtime type; an entry of
                ' any other type cannot be mapped, and XmlSerializer rejects it.
                Me.itemsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class findVehicleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Positional results of the finished call: index 0 holds the ACESOptions return value and
        ''' index 1 the Vehicle.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly creates these arguments, typically when an
        ''' asynchronous call completes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the exception, cancel flag and user state that
            ' RaiseExceptionIfNecessary checks later.
            MyBase.New(exception, cancelled, userState)
            ' Stores the caller's array reference rather than a copy.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ACESOptions
            Get
                ' Throws a TargetInvocationException wrapping Error if the call failed, or an
                ' InvalidOperationException if it was cancelled, so a failed call never yields a
                ' partial result.
                Me.RaiseExceptionIfNecessary
                ' Casts entry 0; a Nothing entry returns Nothing, and an entry of another type
                ' throws InvalidCastException.
                Return CType(Me.results(0),ACESOptions)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vehicle() As Vehicle
            Get
                ' Checked again here because each property can be read on its own.
                Me.RaiseExceptionIfNecessary
                ' Relies on results holding at least two entries; a shorter array throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(1),Vehicle)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class findVehiclesByVINCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single-entry results: index 0 is the array of VehicleDescription matches.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction pattern as findVehicleCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As VehicleDescription()
            Get
                ' Any error or cancellation surfaces here, before the array is touched.
                Me.RaiseExceptionIfNecessary
                ' The returned array may be Nothing or empty; both mean no VehicleDescription came
                ' back.
                Return CType(Me.results(0),VehicleDescription())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class findVehicleSpecificationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 carries the Description, index 1 the Vehicle.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Keeps the results for the typed properties below; exception and cancel state go to the
        ''' base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Description
            Get
                ' Throws instead of returning when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing if entry 0 is Nothing.
                Return CType(Me.results(0),Description)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vehicle() As Vehicle
            Get
                ' Checked separately so reading vehicle alone is also guarded.
                Me.RaiseExceptionIfNecessary
                ' Requires a second entry in results; a single-entry array throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(1),Vehicle)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getVehicleDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only one entry is read: index 0, the Vehicle.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same pattern as the other completed-event classes here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property vehicle() As Vehicle
            Get
                ' Raises the stored error or cancellation before reading results.
                Me.RaiseExceptionIfNecessary
                ' A Nothing entry yields Nothing; any other non-Vehicle type throws
                ' InvalidCastException.
                Return CType(Me.results(0),Vehicle)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getVehicleSummaryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the Vehicle result of the call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction pattern as getVehicleDetailsCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property vehicle() As Vehicle
            Get
                ' Fails fast on error or cancellation.
                Me.RaiseExceptionIfNecessary
                ' Returns the Vehicle at position 0 as stored.
                Return CType(Me.results(0),Vehicle)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getVehicleDescriptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the Description result of the call.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction pattern as the other completed-event classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Description
            Get
                ' Throws when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Nothing in entry 0 comes back as Nothing, not as an empty Description.
                Return CType(Me.results(0),Description)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class isValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Index 0 holds the boxed Boolean outcome.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same construction pattern as the other completed-event classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Guards against reading a result from a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' VB's CType turns a Nothing entry into False, so a missing value cannot be told
                ' apart from a real False here.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace

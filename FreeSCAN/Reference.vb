' Defines the record shapes exchanged with a SOAP-encoded web service: credentials, user info,
' callsign lookups, zip/metro/state/county/country lists, frequency and agency listings, Trs
' system details and talkgroups. Each class is a passive holder in which every property reads or
' writes one private field with no checks, so whatever the XML serializer fills in is exactly what
' callers see. Nesting carries the hierarchy: county and agency records hold catCD arrays whose
' items hold subcatCD arrays, TrsCD holds county, state, sysid and bandplan arrays plus one
' fleetmap, and callsign details hold location and frequency arrays. Separate records relate only
' through repeated integer keys such as ctid, stid, scid, aid, sid and tgCid, and nothing here
' checks that those keys match. Two AsyncCompletedEventArgs subclasses carry the outcome of
' asynchronous calls, raising any error or cancellation before handing over the first result slot.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace FreeSCAN
    
    ''' <summary>
    ''' Credentials bundle sent as one SOAP-encoded struct. SoapTypeAttribute sets the XML namespace
    ''' under which the type is written, and the class name is used as the type name, so either
    ''' change alters the message the service receives. SerializableAttribute also lets runtime
    ''' formatters copy an instance field by field, and DebuggerStepThrough makes the debugger step
    ''' over these one-line accessors.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class authInfoCD
        
        ''' <summary>
        ''' Holds whatever string the caller assigned, with no trimming, case change or validation.
        ''' An unset value stays Nothing, and that Nothing is what the serializer sees when the
        ''' object is sent.
        ''' </summary>
        Private usernameField As String
        
        ''' <summary>
        ''' Kept in memory as a plain String for the object's whole lifetime, and Serializable means
        ''' a binary formatter would write it out along with the other two fields.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' Sent alongside username and password in the same object. The class imposes no format,
        ''' length or emptiness rule on it, so any rejection of a bad value can only come back from
        ''' the service call.
        ''' </summary>
        Private appKeyField As String
        
        ''' <summary>
        ''' The XML serializer names elements after the public property, not the private field.
        ''' Renaming username therefore changes the message shape, while renaming usernameField only
        ''' affects binary-formatted copies. The same rule holds for every property in every class
        ''' below.
        ''' </summary>
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property appKey() As String
            Get
                Return Me.appKeyField
            End Get
            Set
                Me.appKeyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply-side record pairing a username with subExpireDate. Both members are strings, so the
    ''' class holds the reply's text exactly as received and performs no conversion or checking of
    ''' either value.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class UserInfoCD
        
        Private usernameField As String
        
        ''' <summary>
        ''' String rather than Date, so the text is stored exactly as received. An empty or odd
        ''' value cannot fail a date conversion during deserialization, but any comparison or expiry
        ''' check has to parse it first and handle a parse failure.
        ''' </summary>
        Private subExpireDateField As String
        
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property subExpireDate() As String
            Get
                Return Me.subExpireDateField
            End Get
            Set
                Me.subExpireDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One callsign result carrying licensee text, a position and a distance. The three numbers are
    ''' Decimal, which keeps the sent digits exactly: 41.8781 stays 41.8781 instead of drifting in
    ''' the last place as a Double can. No unit is attached to any of them here.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class proxCallsignResultCD
        
        Private callsignField As String
        
        Private licenseeField As String
        
        Private latField As Decimal
        
        Private lonField As Decimal
        
        ''' <summary>
        ''' Decimal is a value type, so it cannot be Nothing. A reply that omits this element leaves
        ''' it at 0, which callers cannot tell apart from a real zero distance.
        ''' </summary>
        Private distanceField As Decimal
        
        Public Property callsign() As String
            Get
                Return Me.callsignField
            End Get
            Set
                Me.callsignField = value
            End Set
        End Property
        
        Public Property licensee() As String
            Get
                Return Me.licenseeField
            End Get
            Set
                Me.licenseeField = value
            End Set
        End Property
        
        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set
                Me.latField = value
            End Set
        End Property
        
        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set
                Me.lonField = value
            End Set
        End Property
        
        Public Property distance() As Decimal
            Get
                Return Me.distanceField
            End Get
            Set
                Me.distanceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Code and description pair, both strings that start as Nothing. No uniqueness rule exists
    ''' here, so a list of these keeps repeated codes in whatever order they arrive.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class fccRadioServiceCodeCD
        
        Private codeField As String
        
        Private descriptionField As String
        
        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One frequency row of a callsign record. Its locationNumber has the same name and type as
    ''' fccLocationCD.locationNumber, and inside fccCallsignDetailsCD that shared integer is the
    ''' only shown tie between a frequency and a site. Any matching between the two is left to
    ''' callers.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class fccFrequencyCD
        
        Private locationNumberField As Integer
        
        ''' <summary>
        ''' Decimal keeps values such as 154.445 exactly. Scale from the wire survives, so 154.445
        ''' and 154.4450 compare equal with = but may print with different digit counts through
        ''' ToString.
        ''' </summary>
        Private frequencyField As Decimal
        
        Private emissionField As String
        
        ''' <summary>
        ''' Backing store for the [class] property. The brackets on the property only escape the
        ''' Visual Basic keyword Class, so the serialized element is named plain class.
        ''' </summary>
        Private classField As String
        
        ''' <summary>
        ''' power, mobiles and pagers are Integers that default to 0. A missing count and an
        ''' explicit zero therefore look the same to callers, and none of them is range-checked, so
        ''' negatives pass through unchanged.
        ''' </summary>
        Private powerField As Integer
        
        Private mobilesField As Integer
        
        Private pagersField As Integer
        
        Public Property locationNumber() As Integer
            Get
                Return Me.locationNumberField
            End Get
            Set
                Me.locationNumberField = value
            End Set
        End Property
        
        Public Property frequency() As Decimal
            Get
                Return Me.frequencyField
            End Get
            Set
                Me.frequencyField = value
            End Set
        End Property
        
        Public Property emission() As String
            Get
                Return Me.emissionField
            End Get
            Set
                Me.emissionField = value
            End Set
        End Property
        
        Public Property [class]() As String
            Get
                Return Me.classField
            End Get
            Set
                Me.classField = value
            End Set
        End Property
        
        Public Property power() As Integer
            Get
                Return Me.powerField
            End Get
            Set
                Me.powerField = value
            End Set
        End Property
        
        Public Property mobiles() As Integer
            Get
                Return Me.mobilesField
            End Get
            Set
                Me.mobilesField = value
            End Set
        End Property
        
        Public Property pagers() As Integer
            Get
                Return Me.pagersField
            End Get
            Set
                Me.pagersField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One site of a callsign record: heights and elevation as Integer, address parts as strings
    ''' and a Decimal position. towerId and locationNumber are independent integers, and neither is
    ''' checked against the other or against any frequency row.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class fccLocationCD
        
        Private locationNumberField As Integer
        
        Private towerIdField As Integer
        
        Private typeField As String
        
        ''' <summary>
        ''' antennaHeight, structureHeight and elevation carry no unit in the code. They are the
        ''' whole numbers the service returns, with 0 whenever an element is absent.
        ''' </summary>
        Private antennaHeightField As Integer
        
        Private structureHeightField As Integer
        
        Private elevationField As Integer
        
        Private addressField As String
        
        ''' <summary>
        ''' Decimal here but String in ZipInfoCD. Code that compares or merges positions from both
        ''' record types must parse the zip strings first and decide what to do when a parse fails.
        ''' </summary>
        Private latField As Decimal
        
        Private lonField As Decimal
        
        Private cityField As String
        
        Private countyField As String
        
        Private stateField As String
        
        Public Property locationNumber() As Integer
            Get
                Return Me.locationNumberField
            End Get
            Set
                Me.locationNumberField = value
            End Set
        End Property
        
        Public Property towerId() As Integer
            Get
                Return Me.towerIdField
            End Get
            Set
                Me.towerIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free-text string, unrelated to System.Type. Like the other strings it is Nothing until
        ''' set or filled.
        ''' </summary>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property antennaHeight() As Integer
            Get
                Return Me.antennaHeightField
            End Get
            Set
                Me.antennaHeightField = value
            End Set
        End Property
        
        Public Property structureHeight() As Integer
            Get
                Return Me.structureHeightField
            End Get
            Set
                Me.structureHeightField = value
            End Set
        End Property
        
        Public Property elevation() As Integer
            Get
                Return Me.elevationField
            End Get
            Set
                Me.elevationField = value
            End Set
        End Property
        
        Public Property address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set
                Me.latField = value
            End Set
        End Property
        
        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set
                Me.lonField = value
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
        
        Public Property county() As String
            Get
                Return Me.countyField
            End Get
            Set
                Me.countyField = value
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
    End Class
    
    ''' <summary>
    ''' Full record for one callsign: scalar text fields plus two arrays. The arrays stay Nothing
    ''' when unset or absent, so code must check for Nothing before For Each, and an empty array and
    ''' a missing one are two different states.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class fccCallsignDetailsCD
        
        Private licenseeField As String
        
        Private callsignField As String
        
        Private statusField As String
        
        ''' <summary>
        ''' Held as String, so ordering by grant date needs a parse first. Contrast the Date-typed
        ''' lastUpdated in freqCD and the agency, county and Trs records, which can be compared
        ''' directly.
        ''' </summary>
        Private grantDateField As String
        
        Private radioServiceField As String
        
        Private notesField As String
        
        ''' <summary>
        ''' The setter stores the array reference it is given, and the getter returns that same
        ''' reference. Editing an element through one holder changes it for every holder, and so
        ''' does replacing a slot of the array.
        ''' </summary>
        Private locationsField() As fccLocationCD
        
        ''' <summary>
        ''' Frequencies link back to locations only by locationNumber. A frequency whose number has
        ''' no matching entry in locations is kept as it is, with no error.
        ''' </summary>
        Private frequenciesField() As fccFrequencyCD
        
        Public Property licensee() As String
            Get
                Return Me.licenseeField
            End Get
            Set
                Me.licenseeField = value
            End Set
        End Property
        
        Public Property callsign() As String
            Get
                Return Me.callsignField
            End Get
            Set
                Me.callsignField = value
            End Set
        End Property
        
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property grantDate() As String
            Get
                Return Me.grantDateField
            End Get
            Set
                Me.grantDateField = value
            End Set
        End Property
        
        Public Property radioService() As String
            Get
                Return Me.radioServiceField
            End Get
            Set
                Me.radioServiceField = value
            End Set
        End Property
        
        Public Property notes() As String
            Get
                Return Me.notesField
            End Get
            Set
                Me.notesField = value
            End Set
        End Property
        
        Public Property locations() As fccLocationCD()
            Get
                Return Me.locationsField
            End Get
            Set
                Me.locationsField = value
            End Set
        End Property
        
        Public Property frequencies() As fccFrequencyCD()
            Get
                Return Me.frequenciesField
            End Get
            Set
                Me.frequenciesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Zip lookup result. zipCode is an Integer, so a zip written with leading zeros, such as
    ''' 02134, is held as 2134 and displays that way unless formatted with padding. lat and lon are
    ''' kept as Strings here, unlike the Decimal positions in the other records.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class ZipInfoCD
        
        Private zipCodeField As Integer
        
        Private latField As String
        
        Private lonField As String
        
        Private cityField As String
        
        ''' <summary>
        ''' stid and ctid are the same integer keys the county, agency and search records carry. An
        ''' absent value becomes 0, and nothing here checks that a state or county with that number
        ''' exists.
        ''' </summary>
        Private stidField As Integer
        
        Private ctidField As Integer
        
        Public Property zipCode() As Integer
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
        
        Public Property lat() As String
            Get
                Return Me.latField
            End Get
            Set
                Me.latField = value
            End Set
        End Property
        
        Public Property lon() As String
            Get
                Return Me.lonField
            End Get
            Set
                Me.lonField = value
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
        
        Public Property stid() As Integer
            Get
                Return Me.stidField
            End Get
            Set
                Me.stidField = value
            End Set
        End Property
        
        Public Property ctid() As Integer
            Get
                Return Me.ctidField
            End Get
            Set
                Me.ctidField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Minimal id and name pair. mid defaults to 0 and metroName to Nothing, so a
    ''' default-constructed instance carries no usable identity until both are set.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class MetroCD
        
        Private midField As Integer
        
        Private metroNameField As String
        
        Public Property mid() As Integer
            Get
                Return Me.midField
            End Get
            Set
                Me.midField = value
            End Set
        End Property
        
        Public Property metroName() As String
            Get
                Return Me.metroNameField
            End Get
            Set
                Me.metroNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One search hit: an out and in frequency pair, descriptive strings, a tag array and four
    ''' integer keys (scid, sid, aid, ctid) that place the hit under other records. It shares its
    ''' core fields with freqCD but has no fid, sort or lastUpdated, so turning one into the other
    ''' means filling or dropping those three.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class searchFreqResultCD
        
        ''' <summary>
        ''' out and in are Decimals that default to 0, so an entry that has no input frequency reads
        ''' back as 0 rather than Nothing, and callers need to treat 0 as a case of its own.
        ''' </summary>
        Private outField As Decimal
        
        ''' <summary>
        ''' [in] is bracketed because In is a Visual Basic keyword. The brackets are only an escape,
        ''' so the serialized element is named in.
        ''' </summary>
        Private inField As Decimal
        
        Private callsignField As String
        
        Private descrField As String
        
        Private alphaField As String
        
        Private toneField As String
        
        Private modeField As String
        
        Private classField As String
        
        ''' <summary>
        ''' Stays Nothing unless a caller assigns it or deserialization fills it. Code walking the
        ''' tags must check for Nothing first, and the getter returns the stored array itself.
        ''' </summary>
        Private tagsField() As tag
        
        Private scidField As Integer
        
        Private sidField As Integer
        
        Private aidField As Integer
        
        Private ctidField As Integer
        
        Public Property out() As Decimal
            Get
                Return Me.outField
            End Get
            Set
                Me.outField = value
            End Set
        End Property
        
        Public Property [in]() As Decimal
            Get
                Return Me.inField
            End Get
            Set
                Me.inField = value
            End Set
        End Property
        
        Public Property callsign() As String
            Get
                Return Me.callsignField
            End Get
            Set
                Me.callsignField = value
            End Set
        End Property
        
        Public Property descr() As String
            Get
                Return Me.descrField
            End Get
            Set
                Me.descrField = value
            End Set
        End Property
        
        Public Property alpha() As String
            Get
                Return Me.alphaField
            End Get
            Set
                Me.alphaField = value
            End Set
        End Property
        
        Public Property tone() As String
            Get
                Return Me.toneField
            End Get
            Set
                Me.toneField = value
            End Set
        End Property
        
        Public Property mode() As String
            Get
                Return Me.modeField
            End Get
            Set
                Me.modeField = value
            End Set
        End Property
        
        Public Property [class]() As String
            Get
                Return Me.classField
            End Get
            Set
                Me.classField = value
            End Set
        End Property
        
        Public Property tags() As tag()
            Get
                Return Me.tagsField
            End Get
            Set
                Me.tagsField = value
            End Set
        End Property
        
        Public Property scid() As Integer
            Get
                Return Me.scidField
            End Get
            Set
                Me.scidField = value
            End Set
        End Property
        
        Public Property sid() As Integer
            Get
                Return Me.sidField
            End Get
            Set
                Me.sidField = value
            End Set
        End Property
        
        Public Property aid() As Integer
            Get
                Return Me.aidField
            End Get
            Set
                Me.aidField = value
            End Set
        End Property
        
        Public Property ctid() As Integer
            Get
                Return Me.ctidField
            End Get
            Set
                Me.ctidField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Stored frequency entry. It adds fid, sort and lastUpdated to the fields a search hit has,
    ''' and unlike searchFreqResultCD it carries none of sid, aid or ctid, only scid.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class freqCD
        
        Private fidField As Integer
        
        Private outField As Decimal
        
        Private inField As Decimal
        
        Private callsignField As String
        
        Private descrField As String
        
        Private alphaField As String
        
        Private toneField As String
        
        Private modeField As String
        
        Private classField As String
        
        Private tagsField() As tag
        
        Private scidField As Integer
        
        ''' <summary>
        ''' Plain Integer ordering key. Nothing in this class sorts by it, equal values are allowed,
        ''' and 0 is what an absent value becomes.
        ''' </summary>
        Private sortField As Integer
        
        ''' <summary>
        ''' A real Date, so it can be compared directly, unlike the string dates in UserInfoCD and
        ''' fccCallsignDetailsCD. When it is absent it stays at the Date default, Date.MinValue,
        ''' which callers should treat as unset rather than as a real time.
        ''' </summary>
        Private lastUpdatedField As Date
        
        Public Property fid() As Integer
            Get
                Return Me.fidField
            End Get
            Set
                Me.fidField = value
            End Set
        End Property
        
        Public Property out() As Decimal
            Get
                Return Me.outField
            End Get
            Set
                Me.outField = value
            End Set
        End Property
        
        Public Property [in]() As Decimal
            Get
                Return Me.inField
            End Get
            Set
                Me.inField = value
            End Set
        End Property
        
        Public Property callsign() As String
            Get
                Return Me.callsignField
            End Get
            Set
                Me.callsignField = value
            End Set
        End Property
        
        Public Property descr() As String
            Get
                Return Me.descrField
            End Get
            Set
                Me.descrField = value
            End Set
        End Property
        
        Public Property alpha() As String
            Get
                Return Me.alphaField
            End Get
            Set
                Me.alphaField = value
            End Set
        End Property
        
        Public Property tone() As String
            Get
                Return Me.toneField
            End Get
            Set
                Me.toneField = value
            End Set
        End Property
        
        Public Property mode() As String
            Get
                Return Me.modeField
            End Get
            Set
                Me.modeField = value
            End Set
        End Property
        
        Public Property [class]() As String
            Get
                Return Me.classField
            End Get
            Set
                Me.classField = value
            End Set
        End Property
        
        Public Property tags() As tag()
            Get
                Return Me.tagsField
            End Get
            Set
                Me.tagsField = value
            End Set
        End Property
        
        Public Property scid() As Integer
            Get
                Return Me.scidField
            End Get
            Set
                Me.scidField = value
            End Set
        End Property
        
        Public Property sort() As Integer
            Get
                Return Me.sortField
            End Get
            Set
                Me.sortField = value
            End Set
        End Property
        
        Public Property lastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set
                Me.lastUpdatedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Agency record with a position, a range, a timestamp and a catCD array that opens a two-level
    ''' tree (catCD, then subcatCD). ctid and stid are plain integers, so a missing one reads as 0
    ''' rather than failing.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class AgencyInfoCD
        
        Private aidField As Integer
        
        Private agencyNameField As String
        
        Private agencyTypeField As String
        
        Private ctidField As Integer
        
        Private stidField As Integer
        
        Private latField As Decimal
        
        Private lonField As Decimal
        
        ''' <summary>
        ''' range, lat and lon sit together as Decimals here and in CountyInfoCD, subcatCD, TrsCD
        ''' and TalkgroupCatCD. No unit and no relation between the three is enforced by any of
        ''' these classes.
        ''' </summary>
        Private rangeField As Decimal
        
        Private lastUpdatedField As Date
        
        ''' <summary>
        ''' Top of the category tree for this agency. The reference may be Nothing, and the getter
        ''' returns the stored array itself, so sorting it in place reorders it for every holder.
        ''' </summary>
        Private catsField() As catCD
        
        Public Property aid() As Integer
            Get
                Return Me.aidField
            End Get
            Set
                Me.aidField = value
            End Set
        End Property
        
        Public Property agencyName() As String
            Get
                Return Me.agencyNameField
            End Get
            Set
                Me.agencyNameField = value
            End Set
        End Property
        
        Public Property agencyType() As String
            Get
                Return Me.agencyTypeField
            End Get
            Set
                Me.agencyTypeField = value
            End Set
        End Property
        
        Public Property ctid() As Integer
            Get
                Return Me.ctidField
            End Get
            Set
                Me.ctidField = value
            End Set
        End Property
        
        Public Property stid() As Integer
            Get
                Return Me.stidField
            End Get
            Set
                Me.stidField = value
            End Set
        End Property
        
        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set
                Me.latField = value
            End Set
        End Property
        
        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set
                Me.lonField = value
            End Set
        End Property
        
        Public Property range() As Decimal
            Get
                Return Me.rangeField
            End Get
            Set
                Me.rangeField = value
            End Set
        End Property
        
        Public Property lastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set
                Me.lastUpdatedField = value
            End Set
        End Property
        
        Public Property cats() As catCD()
            Get
                Return Me.catsField
            End Get
            Set
                Me.catsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Category node: cid, cName and a subcatCD array. The array may be Nothing, so a walk over
    ''' cats and then subcats needs a Nothing check at each level, and it needs a check on each
    ''' element too, since array slots can themselves be Nothing.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class catCD
        
        Private cidField As Integer
        
        Private cNameField As String
        
        Private subcatsField() As subcatCD
        
        Public Property cid() As Integer
            Get
                Return Me.cidField
            End Get
            Set
                Me.cidField = value
            End Set
        End Property
        
        Public Property cName() As String
            Get
                Return Me.cNameField
            End Get
            Set
                Me.cNameField = value
            End Set
        End Property
        
        Public Property subcats() As subcatCD()
            Get
                Return Me.subcatsField
            End Get
            Set
                Me.subcatsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Leaf of the category tree. It carries its own lat, lon and range, separate from those of the
    ''' agency or county holding it, so a caller choosing a position must pick which level to use.
    ''' scid is the same integer key that freqCD and searchFreqResultCD carry.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class subcatCD
        
        Private scidField As Integer
        
        Private scNameField As String
        
        Private latField As Decimal
        
        Private lonField As Decimal
        
        Private rangeField As Decimal
        
        Public Property scid() As Integer
            Get
                Return Me.scidField
            End Get
            Set
                Me.scidField = value
            End Set
        End Property
        
        Public Property scName() As String
            Get
                Return Me.scNameField
            End Get
            Set
                Me.scNameField = value
            End Set
        End Property
        
        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set
                Me.latField = value
            End Set
        End Property
        
        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set
                Me.lonField = value
            End Set
        End Property
        
        Public Property range() As Decimal
            Get
                Return Me.rangeField
            End Get
            Set
                Me.rangeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Fullest county record: header text, a position, a range and a timestamp, plus three arrays
    ''' (cats, trsList, agencyList), each of which is Nothing on its own when absent. CountyCD below
    ''' is the short form with just ctid, countyName and countyHeader.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class CountyInfoCD
        
        Private ctidField As Integer
        
        Private countyNameField As String
        
        Private countyHeaderField As String
        
        Private stidField As Integer
        
        Private latField As Decimal
        
        Private lonField As Decimal
        
        Private rangeField As Decimal
        
        Private lastUpdatedField As Date
        
        Private catsField() As catCD
        
        ''' <summary>
        ''' The class only stores the reference it is given and performs no copy, filtering or
        ''' ordering of the elements.
        ''' </summary>
        Private trsListField() As TrsListDef
        
        ''' <summary>
        ''' Kept apart from cats. An agency appearing here is not linked to the AgencyInfoCD type by
        ''' anything in these classes, so any lookup between the two is done elsewhere.
        ''' </summary>
        Private agencyListField() As Agency
        
        Public Property ctid() As Integer
            Get
                Return Me.ctidField
            End Get
            Set
                Me.ctidField = value
            End Set
        End Property
        
        Public Property countyName() As String
            Get
                Return Me.countyNameField
            End Get
            Set
                Me.countyNameField = value
            End Set
        End Property
        
        Public Property countyHeader() As String
            Get
                Return Me.countyHeaderField
            End Get
            Set
                Me.countyHeaderField = value
            End Set
        End Property
        
        Public Property stid() As Integer
            Get
                Return Me.stidField
            End Get
            Set
                Me.stidField = value
            End Set
        End Property
        
        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set
                Me.latField = value
            End Set
        End Property
        
        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set
                Me.lonField = value
            End Set
        End Property
        
        Public Property range() As Decimal
            Get
                Return Me.rangeField
            End Get
            Set
                Me.rangeField = value
            End Set
        End Property
        
        Public Property lastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set
                Me.lastUpdatedField = value
            End Set
        End Property
        
        Public Property cats() As catCD()
            Get
                Return Me.catsField
            End Get
            Set
                Me.catsField = value
            End Set
        End Property
        
        Public Property trsList() As TrsListDef()
            Get
                Return Me.trsListField
            End Get
            Set
                Me.trsListField = value
            End Set
        End Property
        
        Public Property agencyList() As Agency()
            Get
                Return Me.agencyListField
            End Get
            Set
                Me.agencyListField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Short county entry with the same first three members as CountyInfoCD. Building a
    ''' CountyInfoCD from one leaves every Decimal at 0, lastUpdated at its default and all three
    ''' arrays Nothing.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class CountyCD
        
        Private ctidField As Integer
        
        Private countyNameField As String
        
        Private countyHeaderField As String
        
        Public Property ctid() As Integer
            Get
                Return Me.ctidField
            End Get
            Set
                Me.ctidField = value
            End Set
        End Property
        
        Public Property countyName() As String
            Get
                Return Me.countyNameField
            End Get
            Set
                Me.countyNameField = value
            End Set
        End Property
        
        Public Property countyHeader() As String
            Get
                Return Me.countyHeaderField
            End Get
            Set
                Me.countyHeaderField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Country entry: an integer coid plus name and code strings. No length or case rule is applied
    ''' to countryCode.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class CountryCD
        
        Private coidField As Integer
        
        Private countryNameField As String
        
        Private countryCodeField As String
        
        Public Property coid() As Integer
            Get
                Return Me.coidField
            End Get
            Set
                Me.coidField = value
            End Set
        End Property
        
        Public Property countryName() As String
            Get
                Return Me.countryNameField
            End Get
            Set
                Me.countryNameField = value
            End Set
        End Property
        
        Public Property countryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs an sType number and an sVoice number with a description string. TrsCD has integer
    ''' members of the same two names, but these classes do no matching between them.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class trsVoiceDefCD
        
        Private sTypeField As Integer
        
        Private sVoiceField As Integer
        
        Private sVoiceDescrField As String
        
        Public Property sType() As Integer
            Get
                Return Me.sTypeField
            End Get
            Set
                Me.sTypeField = value
            End Set
        End Property
        
        Public Property sVoice() As Integer
            Get
                Return Me.sVoiceField
            End Get
            Set
                Me.sVoiceField = value
            End Set
        End Property
        
        Public Property sVoiceDescr() As String
            Get
                Return Me.sVoiceDescrField
            End Get
            Set
                Me.sVoiceDescrField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' State entry: an integer stid plus name and code strings. stid is the same key name used by
    ''' ZipInfoCD, AgencyInfoCD and CountyInfoCD, with 0 when absent.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class StateCD
        
        Private stidField As Integer
        
        Private stateNameField As String
        
        Private stateCodeField As String
        
        Public Property stid() As Integer
            Get
                Return Me.stidField
            End Get
            Set
                Me.stidField = value
            End Set
        End Property
        
        Public Property stateName() As String
            Get
                Return Me.stateNameField
            End Get
            Set
                Me.stateNameField = value
            End Set
        End Property
        
        Public Property stateCode() As String
            Get
                Return Me.stateCodeField
            End Get
            Set
                Me.stateCodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One site channel row: lcn, a Decimal freq and a use string. Nothing here requires lcn values
    ''' to be unique or ordered, and rows keep the order in which they were set.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class TrsSiteFreqCD
        
        Private lcnField As Integer
        
        Private freqField As Decimal
        
        Private useField As String
        
        Public Property lcn() As Integer
            Get
                Return Me.lcnField
            End Get
            Set
                Me.lcnField = value
            End Set
        End Property
        
        Public Property freq() As Decimal
            Get
                Return Me.freqField
            End Get
            Set
                Me.freqField = value
            End Set
        End Property
        
        Public Property use() As String
            Get
                Return Me.useField
            End Get
            Set
                Me.useField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Single-string wrapper. An instance with license left unset holds Nothing, and that Nothing
    ''' is written out as is.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class TrsSiteLicenseCD
        
        Private licenseField As String
        
        Public Property license() As String
            Get
                Return Me.licenseField
            End Get
            Set
                Me.licenseField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper that lets a county number travel as an element of TrsCD.sCounty instead of as a bare
    ''' Integer.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class ctidCD
        
        Private ctid1Field As Integer
        
        ''' <summary>
        ''' SoapElementAttribute writes this property under the element name ctid, so the wire name
        ''' stays ctid while the Visual Basic name is ctid1. Renaming the property is safe only
        ''' while this attribute keeps the ctid name.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute("ctid")>  _
        Public Property ctid1() As Integer
            Get
                Return Me.ctid1Field
            End Get
            Set
                Me.ctid1Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top record of a Trs system: a name, the integer codes sType, sFlavor and sVoice, city and
    ''' country text, a position, a range and a timestamp, plus arrays for counties, states, sysids
    ''' and bandplans and one fleetmap object. Every array and the fleetmap stay Nothing when
    ''' absent.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class TrsCD
        
        Private sNameField As String
        
        Private sTypeField As Integer
        
        Private sFlavorField As Integer
        
        Private sVoiceField As Integer
        
        Private sCityField As String
        
        ''' <summary>
        ''' Each county is wrapped in a ctidCD, so reading the numbers means taking ctid1 from each
        ''' element. A Nothing element in the array would fail that read with a
        ''' NullReferenceException.
        ''' </summary>
        Private sCountyField() As ctidCD
        
        ''' <summary>
        ''' Array whose element type is stid. The class stores and returns the reference as given,
        ''' with no checks.
        ''' </summary>
        Private sStateField() As stid
        
        ''' <summary>
        ''' A single string, unlike sCounty and sState, which hold arrays. One system record
        ''' therefore names one country but may list several counties and states.
        ''' </summary>
        Private sCountryField As String
        
        Private latField As Decimal
        
        Private lonField As Decimal
        
        Private rangeField As Decimal
        
        Private lastUpdatedField As Date
        
        ''' <summary>
        ''' sysid and bandplan are independent arrays. Their lengths need not match, and the class
        ''' ties no element of one to any element of the other.
        ''' </summary>
        Private sysidField() As trsSysidDef
        
        Private bandplanField() As trsBandplanDef
        
        ''' <summary>
        ''' A single object rather than an array. It may be Nothing, so code must check it before
        ''' reading any member through it.
        ''' </summary>
        Private fleetmapField As TrsFleetmap
        
        Public Property sName() As String
            Get
                Return Me.sNameField
            End Get
            Set
                Me.sNameField = value
            End Set
        End Property
        
        Public Property sType() As Integer
            Get
                Return Me.sTypeField
            End Get
            Set
                Me.sTypeField = value
            End Set
        End Property
        
        Public Property sFlavor() As Integer
            Get
                Return Me.sFlavorField
            End Get
            Set
                Me.sFlavorField = value
            End Set
        End Property
        
        Public Property sVoice() As Integer
            Get
                Return Me.sVoiceField
            End Get
            Set
                Me.sVoiceField = value
            End Set
        End Property
        
        Public Property sCity() As String
            Get
                Return Me.sCityField
            End Get
            Set
                Me.sCityField = value
            End Set
        End Property
        
        Public Property sCounty() As ctidCD()
            Get
                Return Me.sCountyField
            End Get
            Set
                Me.sCountyField = value
            End Set
        End Property
        
        Public Property sState() As stid()
            Get
                Return Me.sStateField
            End Get
            Set
                Me.sStateField = value
            End Set
        End Property
        
        Public Property sCountry() As String
            Get
                Return Me.sCountryField
            End Get
            Set
                Me.sCountryField = value
            End Set
        End Property
        
        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set
                Me.latField = value
            End Set
        End Property
        
        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set
                Me.lonField = value
            End Set
        End Property
        
        Public Property range() As Decimal
            Get
                Return Me.rangeField
            End Get
            Set
                Me.rangeField = value
            End Set
        End Property
        
        Public Property lastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set
                Me.lastUpdatedField = value
            End Set
        End Property
        
        Public Property sysid() As trsSysidDef()
            Get
                Return Me.sysidField
            End Get
            Set
                Me.sysidField = value
            End Set
        End Property
        
        Public Property bandplan() As trsBandplanDef()
            Get
                Return Me.bandplanField
            End Get
            Set
                Me.bandplanField = value
            End Set
        End Property
        
        Public Property fleetmap() As TrsFleetmap
            Get
                Return Me.fleetmapField
            End Get
            Set
                Me.fleetmapField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Talkgroup category: a tgCid key, an sid, a name, two sort integers and its own position,
    ''' range and timestamp. TalkgroupCD.tgCid holds the same key name, and any grouping of
    ''' talkgroups under categories is done outside these classes.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class TalkgroupCatCD
        
        Private tgCidField As Integer
        
        Private sidField As Integer
        
        Private tgCnameField As String
        
        ''' <summary>
        ''' tgSort and tgSortBy are plain Integers defaulting to 0. The class applies neither of
        ''' them, and no rule here limits their values.
        ''' </summary>
        Private tgSortField As Integer
        
        Private tgSortByField As Integer
        
        Private latField As Decimal
        
        Private lonField As Decimal
        
        Private rangeField As Decimal
        
        Private lastUpdatedField As Date
        
        Public Property tgCid() As Integer
            Get
                Return Me.tgCidField
            End Get
            Set
                Me.tgCidField = value
            End Set
        End Property
        
        Public Property sid() As Integer
            Get
                Return Me.sidField
            End Get
            Set
                Me.sidField = value
            End Set
        End Property
        
        Public Property tgCname() As String
            Get
                Return Me.tgCnameField
            End Get
            Set
                Me.tgCnameField = value
            End Set
        End Property
        
        Public Property tgSort() As Integer
            Get
                Return Me.tgSortField
            End Get
            Set
                Me.tgSortField = value
            End Set
        End Property
        
        Public Property tgSortBy() As Integer
            Get
                Return Me.tgSortByField
            End Get
            Set
                Me.tgSortByField = value
            End Set
        End Property
        
        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set
                Me.latField = value
            End Set
        End Property
        
        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set
                Me.lonField = value
            End Set
        End Property
        
        Public Property range() As Decimal
            Get
                Return Me.rangeField
            End Get
            Set
                Me.rangeField = value
            End Set
        End Property
        
        Public Property lastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set
                Me.lastUpdatedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One talkgroup: two integer identifiers, text for subfleet, description, alpha tag and mode,
    ''' a tag array, the tgCid category key, a sort value and a Date. tgId and tgDec are stored
    ''' separately, so nothing keeps them consistent with each other.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class TalkgroupCD
        
        Private tgIdField As Integer
        
        Private tgDecField As Integer
        
        Private tgSubfleetField As String
        
        ''' <summary>
        ''' Boolean defaults to False, so a reply that omits it reads the same as an explicit false.
        ''' </summary>
        Private tgLtrField As Boolean
        
        Private tgDescrField As String
        
        Private tgAlphaField As String
        
        Private tgModeField As String
        
        Private tagsField() As tag
        
        Private tgCidField As Integer
        
        Private tgSortField As Integer
        
        ''' <summary>
        ''' A Date, so when it is absent it stays at Date.MinValue, and code that shows or compares
        ''' it should treat that value as unset.
        ''' </summary>
        Private tgDateField As Date
        
        Public Property tgId() As Integer
            Get
                Return Me.tgIdField
            End Get
            Set
                Me.tgIdField = value
            End Set
        End Property
        
        Public Property tgDec() As Integer
            Get
                Return Me.tgDecField
            End Get
            Set
                Me.tgDecField = value
            End Set
        End Property
        
        Public Property tgSubfleet() As String
            Get
                Return Me.tgSubfleetField
            End Get
            Set
                Me.tgSubfleetField = value
            End Set
        End Property
        
        Public Property tgLtr() As Boolean
            Get
                Return Me.tgLtrField
            End Get
            Set
                Me.tgLtrField = value
            End Set
        End Property
        
        Public Property tgDescr() As String
            Get
                Return Me.tgDescrField
            End Get
            Set
                Me.tgDescrField = value
            End Set
        End Property
        
        Public Property tgAlpha() As String
            Get
                Return Me.tgAlphaField
            End Get
            Set
                Me.tgAlphaField = value
            End Set
        End Property
        
        Public Property tgMode() As String
            Get
                Return Me.tgModeField
            End Get
            Set
                Me.tgModeField = value
            End Set
        End Property
        
        Public Property tags() As tag()
            Get
                Return Me.tagsField
            End Get
            Set
                Me.tagsField = value
            End Set
        End Property
        
        Public Property tgCid() As Integer
            Get
                Return Me.tgCidField
            End Get
            Set
                Me.tgCidField = value
            End Set
        End Property
        
        Public Property tgSort() As Integer
            Get
                Return Me.tgSortField
            End Get
            Set
                Me.tgSortField = value
            End Set
        End Property
        
        Public Property tgDate() As Date
            Get
                Return Me.tgDateField
            End Get
            Set
                Me.tgDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous call whose return value is a TalkgroupCatCD array.
    ''' Exception, cancellation flag and user state go to the base AsyncCompletedEventArgs, and the
    ''' raw results array is kept privately and read only through Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsTalkgroupCatsCompletedEventArgsCD
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Object array as handed to the constructor. Slot 0 is the only slot read. A Nothing or
        ''' empty array makes Result throw on the index once the error and cancel checks pass.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can build one, and outside handlers only
        ''' receive them. The base constructor keeps exception, cancelled and userState for the
        ''' Error, Cancelled and UserState properties.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result after a failed call throws a TargetInvocationException wrapping Error,
        ''' and after a cancelled call it throws InvalidOperationException. Handlers should
        ''' therefore test Error and Cancelled before touching Result.
        ''' </summary>
        Public ReadOnly Property Result() As TalkgroupCatCD()
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 0 holds something other than a TalkgroupCatCD array, CType throws
                ' InvalidCastException. Nothing in the slot gives a Nothing array, which callers
                ' must handle apart from an empty one.
                Return CType(Me.results(0),TalkgroupCatCD())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same construction as the talkgroup-category args, but Result yields a single TrsCD instead
    ''' of an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsDetailsCompletedEventArgsCD
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The stored array reference from the constructor, read only at index 0 by Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend like the other args class. The base constructor records Error, Cancelled and
        ''' UserState before the results array is stored.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A TrsCD reached through Result still has its own arrays and fleetmap possibly Nothing,
        ''' so a successful call does not guarantee any nested data.
        ''' </summary>
        Public ReadOnly Property Result() As TrsCD
            Get
                ' RaiseExceptionIfNecessary is a protected member of the base class, called here
                ' without parentheses as Visual Basic allows. It is the only state check this
                ' getter makes.
                Me.RaiseExceptionIfNecessary
                ' Same pattern as the talkgroup-category args: the checks in
                ' RaiseExceptionIfNecessary come first, then the cast of slot 0. A Nothing slot
                ' gives a Nothing TrsCD.
                Return CType(Me.results(0),TrsCD)
            End Get
        End Property
    End Class
    
End Namespace

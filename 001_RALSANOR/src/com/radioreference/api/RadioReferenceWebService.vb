Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.radioreference.api

    ''' <summary>
    ''' Sign-in values sent to the service. Every class in this file carries the same SOAP
    ''' namespace. The serializer pairs encoded types by class name and namespace, so changing the
    ''' namespace or renaming a class makes that type stop matching the one the service uses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class authInfo

        ''' <summary>
        ''' SerializableAttribute lets binary formatters store these private fields by their names,
        ''' so renaming a field breaks any data saved that way.
        ''' </summary>
        Private usernameField As String

        ''' <summary>
        ''' No setter in this class checks, trims or rejects its input, so whatever a caller
        ''' assigns, including Nothing or an empty string, is exactly what the serializer reads from
        ''' these fields when the object is written.
        ''' </summary>
        Private passwordField As String

        ''' <summary>
        ''' appKey, version and style travel in the same object as the user name and password, so
        ''' one authInfo carries everything this type sends. Until a caller sets them, each of the
        ''' five String fields is Nothing.
        ''' </summary>
        Private appKeyField As String

        ''' <summary>
        ''' version is text rather than a number, so ordering two values with &lt; or &gt; compares
        ''' characters. Under binary comparison "10" &lt; "9" is True, because "1" sorts before "9".
        ''' </summary>
        Private versionField As String

        ''' <summary>
        ''' No list of allowed style values exists in this code. The property accepts any text, and
        ''' nothing here tells a caller which values are meaningful.
        ''' </summary>
        Private styleField As String

        ''' <summary>
        ''' Where there is no SoapElement attribute, the property name is the element name on the
        ''' wire. Renaming this or any property below changes what is written and read, and an
        ''' element that no longer matches is left at its default.
        ''' </summary>
        Public Property username() As String
            Get
                ' DebuggerStepThrough on the class makes the debugger step over these accessors
                ' instead of into them.
                Return Me.usernameField
            End Get
            Set(value As String)
                Me.usernameField = value
            End Set
        End Property

        ''' <summary>
        ''' The serializer handles only members with both a public getter and a public setter.
        ''' Making this setter private or removing it drops password from what is written and read,
        ''' and no error is raised.
        ''' </summary>
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set(value As String)
                ' The setter stores the String it receives. String is immutable, so nothing a
                ' caller later does to its own variable can change the value held here.
                Me.passwordField = value
            End Set
        End Property

        Public Property appKey() As String
            Get
                Return Me.appKeyField
            End Get
            Set(value As String)
                ' appKey is stored and returned unchanged, so leading or trailing spaces copied in
                ' with it stay part of the value the serializer writes.
                Me.appKeyField = value
            End Set
        End Property

        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set(value As String)
                Me.versionField = value
            End Set
        End Property

        Public Property style() As String
            Get
                Return Me.styleField
            End Get
            Set(value As String)
                Me.styleField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds feedId, descr and the hostname, port, mount and password strings of one entry. Nothing
    ''' here combines hostname, port and mount into one address, so a caller that builds one
    ''' supplies its own separators. For example, "host", "8000" and "live" joined with ":" and "/"
    ''' give "host:8000/live", while a mount that already starts with "/" gives "host:8000//live".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class userFeedBroadcast

        ''' <summary>
        ''' Integer, Decimal and Date fields in this file have no matching Specified members. An
        ''' element missing from a response leaves 0 or Date.MinValue, which cannot be told apart
        ''' from a real zero.
        ''' </summary>
        Private feedIdField As Integer

        ''' <summary>
        ''' descr is free text with no length or content check. An absent element leaves it Nothing,
        ''' so a call such as descr.Length needs a Nothing check first.
        ''' </summary>
        Private descrField As String

        ''' <summary>
        ''' hostname is kept exactly as received or assigned. No name lookup or format check happens
        ''' here, so stray whitespace in the text stays in it until a caller trims it.
        ''' </summary>
        Private hostnameField As String

        Private portField As String

        Private mountField As String

        ''' <summary>
        ''' This password is a separate field from authInfo.password. The two classes share no
        ''' state, so setting one never changes the other.
        ''' </summary>
        Private passwordField As String

        Public Property feedId() As Integer
            Get
                ' feedId is the only numeric field in this class. The other five are strings, so
                ' of these members only feedId reads 0 rather than Nothing when its element is
                ' absent.
                Return Me.feedIdField
            End Get
            Set(value As Integer)
                Me.feedIdField = value
            End Set
        End Property

        Public Property descr() As String
            Get
                Return Me.descrField
            End Get
            Set(value As String)
                Me.descrField = value
            End Set
        End Property

        Public Property hostname() As String
            Get
                Return Me.hostnameField
            End Get
            Set(value As String)
                Me.hostnameField = value
            End Set
        End Property

        ''' <summary>
        ''' The port is kept as text. A caller that needs a number has to parse it, and an empty or
        ''' non-numeric value reaches callers unchanged.
        ''' </summary>
        Public Property port() As String
            Get
                ' The getter hands back the stored text, so "8000" comes back as "8000".
                ' Integer.TryParse on it yields 8000, and on "" or Nothing it returns False, where
                ' Integer.Parse would throw.
                Return Me.portField
            End Get
            Set(value As String)
                Me.portField = value
            End Set
        End Property

        Public Property mount() As String
            Get
                ' mount is returned as stored, so whether it begins with a slash depends only on
                ' what was assigned or received.
                Return Me.mountField
            End Get
            Set(value As String)
                Me.mountField = value
            End Set
        End Property

        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set(value As String)
                Me.passwordField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds a username and a subExpireDate, both as text. The serializer builds instances of every
    ''' class here through the implicit public parameterless constructor. Adding a constructor that
    ''' takes parameters, without also declaring a parameterless one, makes the serializer throw
    ''' when it tries to handle the type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class UserInfo

        Private usernameField As String

        Private subExpireDateField As String

        ''' <summary>
        ''' UserInfo.username and authInfo.username are separate fields on separate types, and
        ''' nothing here copies one into the other.
        ''' </summary>
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set(value As String)
                Me.usernameField = value
            End Set
        End Property

        ''' <summary>
        ''' The expiry is a String, not a Date. No parsing or time-zone handling happens here, so
        ''' callers get the text exactly as received.
        ''' </summary>
        Public Property subExpireDate() As String
            Get
                ' The value is text, so comparing two expiry values with = or < compares
                ' characters, not moments in time. If order matters, parse both first, for example
                ' with Date.TryParseExact and the format the text actually uses.
                Return Me.subExpireDateField
            End Get
            Set(value As String)
                Me.subExpireDateField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One row of a proximity callsign search. Decimal keeps lat, lon and distance in base 10. The
    ''' serializer reads XML numbers in a fixed format, not the user's culture.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class proxCallsignResult

        ''' <summary>
        ''' callsign is plain text and no case folding happens here. Under Option Compare Binary,
        ''' comparing rows by callsign with = is case-sensitive, so "ab1" and "AB1" count as
        ''' different.
        ''' </summary>
        Private callsignField As String

        ''' <summary>
        ''' Nothing here makes licensee unique across rows. Several results can share one licensee,
        ''' so it cannot stand in for callsign as a row key.
        ''' </summary>
        Private licenseeField As String

        ''' <summary>
        ''' lat and lon come straight from the response with no range check, so a value outside -90
        ''' to 90 or -180 to 180 is stored as it arrives.
        ''' </summary>
        Private latField As Decimal

        Private lonField As Decimal

        ''' <summary>
        ''' distance has no unit in this code, and nothing here computes it from lat and lon. It
        ''' holds the figure the response carried, or 0 if the element was absent.
        ''' </summary>
        Private distanceField As Decimal

        Public Property callsign() As String
            Get
                Return Me.callsignField
            End Get
            Set(value As String)
                Me.callsignField = value
            End Set
        End Property

        Public Property licensee() As String
            Get
                Return Me.licenseeField
            End Get
            Set(value As String)
                Me.licenseeField = value
            End Set
        End Property

        ''' <summary>
        ''' Converting to Double for math, as with CDbl(lat), can lose trailing digits. Decimal
        ''' holds about 28 significant digits exactly while Double keeps roughly 15 to 17, so
        ''' 41.12345678901234567 is rounded once converted.
        ''' </summary>
        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set(value As Decimal)
                Me.latField = value
            End Set
        End Property

        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set(value As Decimal)
                Me.lonField = value
            End Set
        End Property

        Public Property distance() As Decimal
            Get
                Return Me.distanceField
            End Get
            Set(value As Decimal)
                Me.distanceField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A pair of strings, code and description. fccCallsignDetails.radioService is also a String,
    ''' but no lookup from it to a code row exists here, so a caller doing that match decides how to
    ''' treat case and surrounding spaces. DesignerCategory("code") on each class makes design tools
    ''' open the file as code rather than in a designer view.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class fccRadioServiceCode

        Private codeField As String

        Private descriptionField As String

        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set(value As String)
                Me.codeField = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One frequency row of a licence. Its value-type fields read 0 when the response omits them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class fccFrequency

        Private locationNumberField As Integer

        ''' <summary>
        ''' frequency carries no unit in this code. Decimal keeps the scale of the text it parses,
        ''' so "154.4300" and "154.43" give values that are equal under = but print differently
        ''' through ToString, as 154.4300 and 154.43.
        ''' </summary>
        Private frequencyField As Decimal

        ''' <summary>
        ''' emission is kept as one text value and is not parsed into parts. Code that splits it
        ''' must handle Nothing and values of any length.
        ''' </summary>
        Private emissionField As String

        Private classField As String

        ''' <summary>
        ''' power has no unit here. Because 0 also stands for an absent element, a filter such as
        ''' power &gt; 0 drops both rows with no power and rows whose power really is 0.
        ''' </summary>
        Private powerField As Decimal

        ''' <summary>
        ''' mobiles and pagers are 32-bit counts with no lower bound enforced, so a negative value
        ''' is stored unchanged. Text above Integer.MaxValue, 2147483647, makes deserialization of
        ''' the whole response fail instead of wrapping.
        ''' </summary>
        Private mobilesField As Integer

        Private pagersField As Integer

        ''' <summary>
        ''' fccLocation also has a locationNumber. Nothing in these classes links the two, so
        ''' pairing a frequency with its location is up to callers.
        ''' </summary>
        Public Property locationNumber() As Integer
            Get
                Return Me.locationNumberField
            End Get
            Set(value As Integer)
                Me.locationNumberField = value
            End Set
        End Property

        Public Property frequency() As Decimal
            Get
                Return Me.frequencyField
            End Get
            Set(value As Decimal)
                Me.frequencyField = value
            End Set
        End Property

        Public Property emission() As String
            Get
                Return Me.emissionField
            End Get
            Set(value As String)
                Me.emissionField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets only escape the VB keyword. The property name, and so the element name,
        ''' stays "class".
        ''' </summary>
        Public Property [class]() As String
            Get
                Return Me.classField
            End Get
            Set(value As String)
                Me.classField = value
            End Set
        End Property

        Public Property power() As Decimal
            Get
                Return Me.powerField
            End Get
            Set(value As Decimal)
                Me.powerField = value
            End Set
        End Property

        Public Property mobiles() As Integer
            Get
                Return Me.mobilesField
            End Get
            Set(value As Integer)
                Me.mobilesField = value
            End Set
        End Property

        Public Property pagers() As Integer
            Get
                Return Me.pagersField
            End Get
            Set(value As Integer)
                Me.pagersField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One site of a licence, keyed by locationNumber, with tower id, heights, address, coordinates
    ''' and place names. All of these are independent fields. Nothing here checks that lat and lon
    ''' fall within the named city, county or state, or that any field is present.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class fccLocation

        Private locationNumberField As Integer

        ''' <summary>
        ''' towerId is text, so an id with leading zeros or letters is kept as sent, unlike the
        ''' Integer ids in most other classes here.
        ''' </summary>
        Private towerIdField As String

        Private typeField As String

        ''' <summary>
        ''' antennaHeight, structureHeight and elevation are three separate Decimals with no unit
        ''' and no relation enforced. Nothing here adds a height to elevation, so a caller that
        ''' wants a combined figure computes it and must settle the units first.
        ''' </summary>
        Private antennaHeightField As Decimal

        Private structureHeightField As Decimal

        Private elevationField As Decimal

        Private addressField As String

        Private latField As Decimal

        Private lonField As Decimal

        ''' <summary>
        ''' city, county and state are text, not stid or ctid numbers. Joining a location to State,
        ''' StateInfo or County needs a match by name or code, and nothing in this file performs
        ''' one.
        ''' </summary>
        Private cityField As String

        Private countyField As String

        Private stateField As String

        Public Property locationNumber() As Integer
            Get
                Return Me.locationNumberField
            End Get
            Set(value As Integer)
                Me.locationNumberField = value
            End Set
        End Property

        Public Property towerId() As String
            Get
                Return Me.towerIdField
            End Get
            Set(value As String)
                Me.towerIdField = value
            End Set
        End Property

        ''' <summary>
        ''' type is free text with no set of allowed values defined here, so compare it using the
        ''' casing and spelling the response uses.
        ''' </summary>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set(value As String)
                Me.typeField = value
            End Set
        End Property

        Public Property antennaHeight() As Decimal
            Get
                Return Me.antennaHeightField
            End Get
            Set(value As Decimal)
                Me.antennaHeightField = value
            End Set
        End Property

        Public Property structureHeight() As Decimal
            Get
                Return Me.structureHeightField
            End Get
            Set(value As Decimal)
                Me.structureHeightField = value
            End Set
        End Property

        Public Property elevation() As Decimal
            Get
                Return Me.elevationField
            End Get
            Set(value As Decimal)
                Me.elevationField = value
            End Set
        End Property

        Public Property address() As String
            Get
                Return Me.addressField
            End Get
            Set(value As String)
                Me.addressField = value
            End Set
        End Property

        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set(value As Decimal)
                Me.latField = value
            End Set
        End Property

        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set(value As Decimal)
                Me.lonField = value
            End Set
        End Property

        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set(value As String)
                Me.cityField = value
            End Set
        End Property

        Public Property county() As String
            Get
                Return Me.countyField
            End Get
            Set(value As String)
                Me.countyField = value
            End Set
        End Property

        Public Property state() As String
            Get
                Return Me.stateField
            End Get
            Set(value As String)
                Me.stateField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Full licence record. status and grantDate stay as text, and no conversion to a Date takes
    ''' place here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class fccCallsignDetails

        ''' <summary>
        ''' licensee and callsign also appear on proxCallsignResult, but the two classes are
        ''' unrelated types. A proximity result is paired with a detail record by matching callsign,
        ''' not by casting one type to the other.
        ''' </summary>
        Private licenseeField As String

        Private callsignField As String

        Private statusField As String

        Private grantDateField As String

        Private radioServiceField As String

        ''' <summary>
        ''' notes is unbounded free text, and nothing stops it from holding line breaks. Code that
        ''' shows it on one line or writes it to a delimited file has to handle them.
        ''' </summary>
        Private notesField As String

        ''' <summary>
        ''' Locations and frequencies meet only through locationNumber, and the two arrays need not
        ''' line up by index. For example, the frequencies of the site with locationNumber 2 are the
        ''' items of frequencies whose locationNumber is 2, wherever they sit in the array.
        ''' </summary>
        Private locationsField() As fccLocation

        Private frequenciesField() As fccFrequency

        Public Property licensee() As String
            Get
                Return Me.licenseeField
            End Get
            Set(value As String)
                Me.licenseeField = value
            End Set
        End Property

        Public Property callsign() As String
            Get
                Return Me.callsignField
            End Get
            Set(value As String)
                Me.callsignField = value
            End Set
        End Property

        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set(value As String)
                Me.statusField = value
            End Set
        End Property

        Public Property grantDate() As String
            Get
                Return Me.grantDateField
            End Get
            Set(value As String)
                Me.grantDateField = value
            End Set
        End Property

        Public Property radioService() As String
            Get
                Return Me.radioServiceField
            End Get
            Set(value As String)
                Me.radioServiceField = value
            End Set
        End Property

        Public Property notes() As String
            Get
                Return Me.notesField
            End Get
            Set(value As String)
                Me.notesField = value
            End Set
        End Property

        ''' <summary>
        ''' No constructor fills the arrays in this file. locations and frequencies stay Nothing
        ''' when the response omits them, so check for Nothing before iterating.
        ''' </summary>
        Public Property locations() As fccLocation()
            Get
                Return Me.locationsField
            End Get
            Set(value As fccLocation())
                ' The setter keeps the array reference it receives and does not copy it, so a
                ' caller that later changes an element of its own array also changes what this
                ' object holds. The same holds for every array property in this file.
                Me.locationsField = value
            End Set
        End Property

        ''' <summary>
        ''' frequencies may hold rows whose locationNumber matches no entry of locations, and
        ''' nothing here detects that. A lookup from a frequency to its site must therefore handle
        ''' finding none.
        ''' </summary>
        Public Property frequencies() As fccFrequency()
            Get
                Return Me.frequenciesField
            End Get
            Set(value As fccFrequency())
                Me.frequenciesField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' ZIP code lookup result. It keeps lat and lon as String, while the other classes here use
    ''' Decimal, so code that treats coordinates alike must convert these first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class ZipInfo

        ''' <summary>
        ''' zipCode is an Integer, so leading zeros are lost: "02134" arrives as 2134. Formatting
        ''' with "D5" gives back the five-digit form.
        ''' </summary>
        Private zipCodeField As Integer

        ''' <summary>
        ''' If the text uses a period as the decimal mark, parse it with
        ''' CultureInfo.InvariantCulture. Under a culture whose decimal mark is a comma and whose
        ''' group separator is a period, Decimal.Parse("41.5") reads the period as a group separator
        ''' and returns 415.
        ''' </summary>
        Private latField As String

        Private lonField As String

        ''' <summary>
        ''' city is the only place name on ZipInfo. County and state appear only as the stid and
        ''' ctid numbers, so showing them as names needs a State or County with the same id.
        ''' </summary>
        Private cityField As String

        Private stidField As Integer

        Private ctidField As Integer

        Public Property zipCode() As Integer
            Get
                Return Me.zipCodeField
            End Get
            Set(value As Integer)
                Me.zipCodeField = value
            End Set
        End Property

        Public Property lat() As String
            Get
                Return Me.latField
            End Get
            Set(value As String)
                Me.latField = value
            End Set
        End Property

        Public Property lon() As String
            Get
                Return Me.lonField
            End Get
            Set(value As String)
                Me.lonField = value
            End Set
        End Property

        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set(value As String)
                Me.cityField = value
            End Set
        End Property

        ''' <summary>
        ''' stid and ctid read 0 when absent, which can look like a valid-looking id to code that
        ''' does not check for it.
        ''' </summary>
        Public Property stid() As Integer
            Get
                Return Me.stidField
            End Get
            Set(value As Integer)
                Me.stidField = value
            End Set
        End Property

        Public Property ctid() As Integer
            Get
                Return Me.ctidField
            End Get
            Set(value As Integer)
                Me.ctidField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Pairs an Integer mid with a metroName string. Unlike CountyInfo or StateInfo it carries no
    ''' nested arrays, so it holds only this id and its name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class Metro

        Private midField As Integer

        Private metroNameField As String

        Public Property mid() As Integer
            Get
                Return Me.midField
            End Get
            Set(value As Integer)
                Me.midField = value
            End Set
        End Property

        Public Property metroName() As String
            Get
                Return Me.metroNameField
            End Get
            Set(value As String)
                Me.metroNameField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Search hit row. Unlike freq, it carries sid, aid and ctid next to scid, and it has no fid,
    ''' enc, sort or lastUpdated. The two classes are separate wire types and cannot be swapped for
    ''' each other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class searchFreqResult

        ''' <summary>
        ''' out and in are both Decimal, so their difference needs no conversion and stays exact.
        ''' For example, out 453.1250 and in 458.1250 give in - out = 5.0000.
        ''' </summary>
        Private outField As Decimal

        Private inField As Decimal

        Private callsignField As String

        Private descrField As String

        Private alphaField As String

        Private toneField As String

        ''' <summary>
        ''' colorCode, tg and slot are strings even where the text looks numeric. "01" and "1" stay
        ''' different values, and sorting these fields orders them as text, so "10" comes before
        ''' "9".
        ''' </summary>
        Private colorCodeField As String

        Private tgField As String

        Private slotField As String

        Private modeField As String

        Private classField As String

        ''' <summary>
        ''' tags may be Nothing when the response has no tag list.
        ''' </summary>
        Private tagsField() As tag

        ''' <summary>
        ''' scid, sid, aid and ctid are plain Integers, not references. Rows are tied to subcat,
        ''' TrsListDef, Agency or County entries only by comparing them with the same-named ids on
        ''' those types.
        ''' </summary>
        Private scidField As Integer

        Private sidField As Integer

        Private aidField As Integer

        Private ctidField As Integer

        ''' <summary>
        ''' The brackets on [out] and [in] only escape the identifiers. The elements stay "out" and
        ''' "in", so removing the brackets where the language allows it changes nothing on the wire,
        ''' but renaming does.
        ''' </summary>
        Public Property [out]() As Decimal
            Get
                Return Me.outField
            End Get
            Set(value As Decimal)
                Me.outField = value
            End Set
        End Property

        Public Property [in]() As Decimal
            Get
                Return Me.inField
            End Get
            Set(value As Decimal)
                Me.inField = value
            End Set
        End Property

        Public Property callsign() As String
            Get
                Return Me.callsignField
            End Get
            Set(value As String)
                Me.callsignField = value
            End Set
        End Property

        Public Property descr() As String
            Get
                Return Me.descrField
            End Get
            Set(value As String)
                Me.descrField = value
            End Set
        End Property

        Public Property alpha() As String
            Get
                Return Me.alphaField
            End Get
            Set(value As String)
                Me.alphaField = value
            End Set
        End Property

        Public Property tone() As String
            Get
                Return Me.toneField
            End Get
            Set(value As String)
                Me.toneField = value
            End Set
        End Property

        Public Property colorCode() As String
            Get
                Return Me.colorCodeField
            End Get
            Set(value As String)
                Me.colorCodeField = value
            End Set
        End Property

        Public Property tg() As String
            Get
                Return Me.tgField
            End Get
            Set(value As String)
                Me.tgField = value
            End Set
        End Property

        Public Property slot() As String
            Get
                Return Me.slotField
            End Get
            Set(value As String)
                Me.slotField = value
            End Set
        End Property

        Public Property mode() As String
            Get
                Return Me.modeField
            End Get
            Set(value As String)
                Me.modeField = value
            End Set
        End Property

        Public Property [class]() As String
            Get
                Return Me.classField
            End Get
            Set(value As String)
                Me.classField = value
            End Set
        End Property

        ''' <summary>
        ''' Reading tags(0) throws NullReferenceException when the array is Nothing and
        ''' IndexOutOfRangeException when it is empty, so check both. tags.Length is 0 only in the
        ''' second case.
        ''' </summary>
        Public Property tags() As tag()
            Get
                Return Me.tagsField
            End Get
            Set(value As tag())
                Me.tagsField = value
            End Set
        End Property

        Public Property scid() As Integer
            Get
                Return Me.scidField
            End Get
            Set(value As Integer)
                Me.scidField = value
            End Set
        End Property

        Public Property sid() As Integer
            Get
                Return Me.sidField
            End Get
            Set(value As Integer)
                Me.sidField = value
            End Set
        End Property

        Public Property aid() As Integer
            Get
                Return Me.aidField
            End Get
            Set(value As Integer)
                Me.aidField = value
            End Set
        End Property

        Public Property ctid() As Integer
            Get
                Return Me.ctidField
            End Get
            Set(value As Integer)
                Me.ctidField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Id and text pair attached to frequency rows through their tags arrays.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class tag

        ''' <summary>
        ''' Compare tags by tagId rather than by object reference, because nothing here guarantees
        ''' whether two rows share one tag instance or hold separate objects with equal values.
        ''' </summary>
        Private tagIdField As Integer

        ''' <summary>
        ''' tagDescr is text read as sent. No table here maps tagId to a description, so the text
        ''' travels with every tag rather than being looked up by id.
        ''' </summary>
        Private tagDescrField As String

        Public Property tagId() As Integer
            Get
                Return Me.tagIdField
            End Get
            Set(value As Integer)
                Me.tagIdField = value
            End Set
        End Property

        Public Property tagDescr() As String
            Get
                Return Me.tagDescrField
            End Get
            Set(value As String)
                Me.tagDescrField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One frequency row of a subcategory or system listing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class freq

        ''' <summary>
        ''' fid appears only on freq. searchFreqResult has no fid, so a search hit cannot be matched
        ''' to a freq row by it, only by values both types carry, such as scid, out and in.
        ''' </summary>
        Private fidField As Integer

        Private outField As Decimal

        Private inField As Decimal

        Private callsignField As String

        Private descrField As String

        Private alphaField As String

        Private toneField As String

        Private colorCodeField As String

        Private tgField As String

        Private slotField As String

        Private modeField As String

        ''' <summary>
        ''' enc is an Integer code with no text here. Nothing maps its values to meanings, and an
        ''' absent element reads 0 like any other Integer in this file.
        ''' </summary>
        Private encField As Integer

        Private classField As String

        ''' <summary>
        ''' tags may be Nothing here as well.
        ''' </summary>
        Private tagsField() As tag

        Private scidField As Integer

        ''' <summary>
        ''' sort is carried as data only, since no array in this file is ordered by it, and rows
        ''' keep the order the response listed them in. For example, rows with sort 3, 1 and 2 stay
        ''' in that order until a caller applies Array.Sort or OrderBy with this key.
        ''' </summary>
        Private sortField As Integer

        ''' <summary>
        ''' An absent lastUpdated leaves Date.MinValue. Any "newer than" comparison treats that row
        ''' as oldest.
        ''' </summary>
        Private lastUpdatedField As Date

        Public Property fid() As Integer
            Get
                Return Me.fidField
            End Get
            Set(value As Integer)
                Me.fidField = value
            End Set
        End Property

        Public Property [out]() As Decimal
            Get
                Return Me.outField
            End Get
            Set(value As Decimal)
                Me.outField = value
            End Set
        End Property

        Public Property [in]() As Decimal
            Get
                Return Me.inField
            End Get
            Set(value As Decimal)
                Me.inField = value
            End Set
        End Property

        Public Property callsign() As String
            Get
                Return Me.callsignField
            End Get
            Set(value As String)
                Me.callsignField = value
            End Set
        End Property

        Public Property descr() As String
            Get
                Return Me.descrField
            End Get
            Set(value As String)
                Me.descrField = value
            End Set
        End Property

        Public Property alpha() As String
            Get
                Return Me.alphaField
            End Get
            Set(value As String)
                Me.alphaField = value
            End Set
        End Property

        Public Property tone() As String
            Get
                Return Me.toneField
            End Get
            Set(value As String)
                Me.toneField = value
            End Set
        End Property

        Public Property colorCode() As String
            Get
                Return Me.colorCodeField
            End Get
            Set(value As String)
                Me.colorCodeField = value
            End Set
        End Property

        Public Property tg() As String
            Get
                Return Me.tgField
            End Get
            Set(value As String)
                Me.tgField = value
            End Set
        End Property

        Public Property slot() As String
            Get
                Return Me.slotField
            End Get
            Set(value As String)
                Me.slotField = value
            End Set
        End Property

        Public Property mode() As String
            Get
                Return Me.modeField
            End Get
            Set(value As String)
                Me.modeField = value
            End Set
        End Property

        Public Property enc() As Integer
            Get
                Return Me.encField
            End Get
            Set(value As Integer)
                Me.encField = value
            End Set
        End Property

        Public Property [class]() As String
            Get
                Return Me.classField
            End Get
            Set(value As String)
                Me.classField = value
            End Set
        End Property

        Public Property tags() As tag()
            Get
                Return Me.tagsField
            End Get
            Set(value As tag())
                Me.tagsField = value
            End Set
        End Property

        Public Property scid() As Integer
            Get
                Return Me.scidField
            End Get
            Set(value As Integer)
                Me.scidField = value
            End Set
        End Property

        Public Property sort() As Integer
            Get
                Return Me.sortField
            End Get
            Set(value As Integer)
                Me.sortField = value
            End Set
        End Property

        Public Property lastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set(value As Date)
                Me.lastUpdatedField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Detailed agency record. Coverage is given both as lat, lon and range and as rectangles, and
    ''' nothing here keeps the two consistent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class AgencyInfo

        ''' <summary>
        ''' An Agency entry and an AgencyInfo can be paired only by equal aid values. The two types
        ''' hold no reference to each other.
        ''' </summary>
        Private aidField As Integer

        Private agencyNameField As String

        Private agencyTypeField As String

        Private ctidField As Integer

        Private stidField As Integer

        Private latField As Decimal

        Private lonField As Decimal

        ''' <summary>
        ''' range carries no unit here. Testing whether a point lies within range of lat and lon
        ''' needs that unit and a distance formula, and this class supplies neither.
        ''' </summary>
        Private rangeField As Decimal

        ''' <summary>
        ''' rectangles and cats may each be Nothing when the agency has none in the response.
        ''' </summary>
        Private rectanglesField() As Rectangle

        Private lastUpdatedField As Date

        ''' <summary>
        ''' Categories form a tree: cat holds subcat entries, and each subcat holds sid wrappers.
        ''' </summary>
        Private catsField() As cat

        Public Property aid() As Integer
            Get
                Return Me.aidField
            End Get
            Set(value As Integer)
                Me.aidField = value
            End Set
        End Property

        Public Property agencyName() As String
            Get
                Return Me.agencyNameField
            End Get
            Set(value As String)
                Me.agencyNameField = value
            End Set
        End Property

        Public Property agencyType() As String
            Get
                Return Me.agencyTypeField
            End Get
            Set(value As String)
                Me.agencyTypeField = value
            End Set
        End Property

        Public Property ctid() As Integer
            Get
                Return Me.ctidField
            End Get
            Set(value As Integer)
                Me.ctidField = value
            End Set
        End Property

        Public Property stid() As Integer
            Get
                Return Me.stidField
            End Get
            Set(value As Integer)
                Me.stidField = value
            End Set
        End Property

        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set(value As Decimal)
                Me.latField = value
            End Set
        End Property

        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set(value As Decimal)
                Me.lonField = value
            End Set
        End Property

        Public Property range() As Decimal
            Get
                Return Me.rangeField
            End Get
            Set(value As Decimal)
                Me.rangeField = value
            End Set
        End Property

        ''' <summary>
        ''' An agency may list zero, one or several rectangles. A point test has to check each one
        ''' and treat a Nothing array as none, so code that looks only at rectangles(0) misses the
        ''' rest.
        ''' </summary>
        Public Property rectangles() As Rectangle()
            Get
                Return Me.rectanglesField
            End Get
            Set(value As Rectangle())
                Me.rectanglesField = value
            End Set
        End Property

        Public Property lastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set(value As Date)
                Me.lastUpdatedField = value
            End Set
        End Property

        Public Property cats() As cat()
            Get
                Return Me.catsField
            End Get
            Set(value As cat())
                Me.catsField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' This name matches System.Drawing.Rectangle, which Windows Forms code commonly imports. A
    ''' file that imports both namespaces must qualify the name. Nothing here checks that the nw
    ''' corner lies north-west of the se corner.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class Rectangle

        ''' <summary>
        ''' Worked example with corners as named, nw (42, -88) and se (41, -87): a point passes when
        ''' se_lat &lt;= lat &lt;= nw_lat and nw_lon &lt;= lon &lt;= se_lon, so (41.5, -87.5) is
        ''' inside and (42.5, -87.5) is not. That form of test does not suit boxes that cross the
        ''' 180th meridian, where nw_lon is greater than se_lon.
        ''' </summary>
        Private nw_latField As Decimal

        Private nw_lonField As Decimal

        Private se_latField As Decimal

        Private se_lonField As Decimal

        Public Property nw_lat() As Decimal
            Get
                Return Me.nw_latField
            End Get
            Set(value As Decimal)
                Me.nw_latField = value
            End Set
        End Property

        Public Property nw_lon() As Decimal
            Get
                Return Me.nw_lonField
            End Get
            Set(value As Decimal)
                Me.nw_lonField = value
            End Set
        End Property

        Public Property se_lat() As Decimal
            Get
                Return Me.se_latField
            End Get
            Set(value As Decimal)
                Me.se_latField = value
            End Set
        End Property

        Public Property se_lon() As Decimal
            Get
                Return Me.se_lonField
            End Get
            Set(value As Decimal)
                Me.se_lonField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Category node. subcats may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class cat

        Private cidField As Integer

        ''' <summary>
        ''' cName is display text. cid alone identifies the node, and subcat entries sit inside
        ''' their cat rather than pointing back to it by id.
        ''' </summary>
        Private cNameField As String

        ''' <summary>
        ''' Walking the tree takes three nested loops, over cats, then subcats, then sids, and each
        ''' array needs a Nothing check. For example, a cat with 2 subcats of 3 sids each yields 6
        ''' ids, read through sid1.
        ''' </summary>
        Private subcatsField() As subcat

        Public Property cid() As Integer
            Get
                Return Me.cidField
            End Get
            Set(value As Integer)
                Me.cidField = value
            End Set
        End Property

        Public Property cName() As String
            Get
                Return Me.cNameField
            End Get
            Set(value As String)
                Me.cNameField = value
            End Set
        End Property

        Public Property subcats() As subcat()
            Get
                Return Me.subcatsField
            End Get
            Set(value As subcat())
                Me.subcatsField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Subcategory node with its own coverage area and linked system ids.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class subcat

        ''' <summary>
        ''' scid has the same name and type as freq.scid and searchFreqResult.scid. Grouping
        ''' frequency rows under a subcat by equal values is the only link between them in this
        ''' code.
        ''' </summary>
        Private scidField As Integer

        Private scNameField As String

        ''' <summary>
        ''' Like AgencyInfo and CountyInfo, a subcat carries its own lat, lon, range and rectangles.
        ''' None of these comes from the parent cat, which has no coverage fields, so each level
        ''' must be read on its own.
        ''' </summary>
        Private latField As Decimal

        Private lonField As Decimal

        Private rangeField As Decimal

        Private rectanglesField() As Rectangle

        ''' <summary>
        ''' sids holds wrapper objects, not plain integers, so read each id as item.sid1. The array
        ''' may be Nothing.
        ''' </summary>
        Private sidsField() As sid

        Public Property scid() As Integer
            Get
                Return Me.scidField
            End Get
            Set(value As Integer)
                Me.scidField = value
            End Set
        End Property

        Public Property scName() As String
            Get
                Return Me.scNameField
            End Get
            Set(value As String)
                Me.scNameField = value
            End Set
        End Property

        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set(value As Decimal)
                Me.latField = value
            End Set
        End Property

        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set(value As Decimal)
                Me.lonField = value
            End Set
        End Property

        Public Property range() As Decimal
            Get
                Return Me.rangeField
            End Get
            Set(value As Decimal)
                Me.rangeField = value
            End Set
        End Property

        Public Property rectangles() As Rectangle()
            Get
                Return Me.rectanglesField
            End Get
            Set(value As Rectangle())
                Me.rectanglesField = value
            End Set
        End Property

        Public Property sids() As sid()
            Get
                Return Me.sidsField
            End Get
            Set(value As sid())
                Me.sidsField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Single-integer wrapper used inside subcat.sids.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class sid

        ''' <summary>
        ''' Each wrapper adds one step per id. A sids array of three items gives three Integers
        ''' through item.sid1, and a wrapper whose element was absent reads 0.
        ''' </summary>
        Private sid1Field As Integer

        ''' <summary>
        ''' The attribute keeps the element name "sid" while the property is called sid1. Renaming
        ''' the property is harmless, but changing the attribute text breaks reading.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute("sid")>  _
        Public Property sid1() As Integer
            Get
                Return Me.sid1Field
            End Get
            Set(value As Integer)
                Me.sid1Field = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Detailed county record, unlike the short County entries in StateInfo.countyList. Each of its
    ''' arrays may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class CountyInfo

        Private ctidField As Integer

        Private countyNameField As String

        ''' <summary>
        ''' countyHeader sits beside countyName as a second text field. Nothing here derives one
        ''' from the other, and both appear again on the short County type.
        ''' </summary>
        Private countyHeaderField As String

        Private stidField As Integer

        ''' <summary>
        ''' fips is text, so any leading zeros survive, unlike ZipInfo.zipCode.
        ''' </summary>
        Private fipsField As String

        Private lastUpdatedField As Date

        Private latField As Decimal

        Private lonField As Decimal

        Private rangeField As Decimal

        Private rectanglesField() As Rectangle

        ''' <summary>
        ''' cats uses the same cat, subcat and sid layout as AgencyInfo.cats, so one routine that
        ''' walks a cat() array can serve both classes.
        ''' </summary>
        Private catsField() As cat

        ''' <summary>
        ''' trsList and agencyList hold short entries. Details need the matching sid or aid looked
        ''' up separately.
        ''' </summary>
        Private trsListField() As TrsListDef

        Private agencyListField() As Agency

        Public Property ctid() As Integer
            Get
                Return Me.ctidField
            End Get
            Set(value As Integer)
                Me.ctidField = value
            End Set
        End Property

        Public Property countyName() As String
            Get
                Return Me.countyNameField
            End Get
            Set(value As String)
                Me.countyNameField = value
            End Set
        End Property

        Public Property countyHeader() As String
            Get
                Return Me.countyHeaderField
            End Get
            Set(value As String)
                Me.countyHeaderField = value
            End Set
        End Property

        Public Property stid() As Integer
            Get
                Return Me.stidField
            End Get
            Set(value As Integer)
                Me.stidField = value
            End Set
        End Property

        Public Property fips() As String
            Get
                Return Me.fipsField
            End Get
            Set(value As String)
                Me.fipsField = value
            End Set
        End Property

        Public Property lastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set(value As Date)
                Me.lastUpdatedField = value
            End Set
        End Property

        Public Property lat() As Decimal
            Get
                Return Me.latField
            End Get
            Set(value As Decimal)
                Me.latField = value
            End Set
        End Property

        Public Property lon() As Decimal
            Get
                Return Me.lonField
            End Get
            Set(value As Decimal)
                Me.lonField = value
            End Set
        End Property

        Public Property range() As Decimal
            Get
                Return Me.rangeField
            End Get
            Set(value As Decimal)
                Me.rangeField = value
            End Set
        End Property

        Public Property rectangles() As Rectangle()
            Get
                Return Me.rectanglesField
            End Get
            Set(value As Rectangle())
                Me.rectanglesField = value
            End Set
        End Property

        Public Property cats() As cat()
            Get
                Return Me.catsField
            End Get
            Set(value As cat())
                Me.catsField = value
            End Set
        End Property

        Public Property trsList() As TrsListDef()
            Get
                Return Me.trsListField
            End Get
            Set(value As TrsListDef())
                Me.trsListField = value
            End Set
        End Property

        Public Property agencyList() As Agency()
            Get
                Return Me.agencyListField
            End Get
            Set(value As Agency())
                Me.agencyListField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Short trunked system entry as listed under a state or county. sType, sFlavor and sVoice are
    ''' numeric codes with no text here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class TrsListDef

        ''' <summary>
        ''' sid is a plain Integer here, while subcat.sids wraps each id in a sid object, so
        ''' comparing the two takes item.sid1 on the subcat side. For example, TrsListDef.sid = 5
        ''' matches a wrapper whose sid1 is 5.
        ''' </summary>
        Private sidField As Integer

        Private sNameField As String

        ''' <summary>
        ''' sType, sFlavor and sVoice default to 0 when absent. sType and sVoice share their names
        ''' with trsVoiceDef, where a row gives text for a pair of those values, and sFlavor has no
        ''' counterpart there.
        ''' </summary>
        Private sTypeField As Integer

        Private sFlavorField As Integer

        Private sVoiceField As Integer

        Private sCityField As String

        Private lastUpdatedField As Date

        Public Property sid() As Integer
            Get
                Return Me.sidField
            End Get
            Set(value As Integer)
                Me.sidField = value
            End Set
        End Property

        Public Property sName() As String
            Get
                Return Me.sNameField
            End Get
            Set(value As String)
                Me.sNameField = value
            End Set
        End Property

        Public Property sType() As Integer
            Get
                Return Me.sTypeField
            End Get
            Set(value As Integer)
                Me.sTypeField = value
            End Set
        End Property

        Public Property sFlavor() As Integer
            Get
                Return Me.sFlavorField
            End Get
            Set(value As Integer)
                Me.sFlavorField = value
            End Set
        End Property

        Public Property sVoice() As Integer
            Get
                Return Me.sVoiceField
            End Get
            Set(value As Integer)
                Me.sVoiceField = value
            End Set
        End Property

        Public Property sCity() As String
            Get
                Return Me.sCityField
            End Get
            Set(value As String)
                Me.sCityField = value
            End Set
        End Property

        Public Property lastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set(value As Date)
                Me.lastUpdatedField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Short agency entry. aType is an Integer while AgencyInfo.agencyType is a String, and no
    ''' conversion between them exists here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class Agency

        Private aidField As Integer

        ''' <summary>
        ''' aName is the only name field on Agency. agencyType text, coverage and categories are on
        ''' the AgencyInfo with the same aid.
        ''' </summary>
        Private aNameField As String

        Private aTypeField As Integer

        Public Property aid() As Integer
            Get
                Return Me.aidField
            End Get
            Set(value As Integer)
                Me.aidField = value
            End Set
        End Property

        Public Property aName() As String
            Get
                Return Me.aNameField
            End Get
            Set(value As String)
                Me.aNameField = value
            End Set
        End Property

        Public Property aType() As Integer
            Get
                Return Me.aTypeField
            End Get
            Set(value As Integer)
                Me.aTypeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Detailed state record with short lists of systems, agencies and counties. Any of these
    ''' arrays may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class StateInfo

        ''' <summary>
        ''' stid is the Integer that State, CountyInfo, ZipInfo and AgencyInfo also carry under the
        ''' same name. Equal values are the only link among these types here.
        ''' </summary>
        Private stidField As Integer

        Private stateNameField As String

        Private stateEntityTypeField As String

        ''' <summary>
        ''' trsList holds TrsListDef entries, the same type CountyInfo.trsList uses, so one routine
        ''' can list systems for either a state or a county once it has checked the array for
        ''' Nothing.
        ''' </summary>
        Private trsListField() As TrsListDef

        Private agencyListField() As Agency

        ''' <summary>
        ''' Each County here gives only ctid, countyName and countyHeader. lastUpdated, coordinates
        ''' and nested lists are on the CountyInfo with the matching ctid.
        ''' </summary>
        Private countyListField() As County

        Public Property stid() As Integer
            Get
                Return Me.stidField
            End Get
            Set(value As Integer)
                Me.stidField = value
            End Set
        End Property

        Public Property stateName() As String
            Get
                Return Me.stateNameField
            End Get
            Set(value As String)
                Me.stateNameField = value
            End Set
        End Property

        Public Property stateEntityType() As String
            Get
                Return Me.stateEntityTypeField
            End Get
            Set(value As String)
                Me.stateEntityTypeField = value
            End Set
        End Property

        Public Property trsList() As TrsListDef()
            Get
                Return Me.trsListField
            End Get
            Set(value As TrsListDef())
                Me.trsListField = value
            End Set
        End Property

        Public Property agencyList() As Agency()
            Get
                Return Me.agencyListField
            End Get
            Set(value As Agency())
                Me.agencyListField = value
            End Set
        End Property

        Public Property countyList() As County()
            Get
                Return Me.countyListField
            End Get
            Set(value As County())
                Me.countyListField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Short county entry. Its ctid is the id carried by CountyInfo.ctid for the same county.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class County

        Private ctidField As Integer

        Private countyNameField As String

        Private countyHeaderField As String

        Public Property ctid() As Integer
            Get
                Return Me.ctidField
            End Get
            Set(value As Integer)
                Me.ctidField = value
            End Set
        End Property

        Public Property countyName() As String
            Get
                Return Me.countyNameField
            End Get
            Set(value As String)
                Me.countyNameField = value
            End Set
        End Property

        Public Property countyHeader() As String
            Get
                Return Me.countyHeaderField
            End Get
            Set(value As String)
                Me.countyHeaderField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Detailed country record. stateList holds short State entries, not StateInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class CountryInfo

        ''' <summary>
        ''' coid is shared by name with Country, and a short Country and a CountryInfo pair up only
        ''' by equal coid values.
        ''' </summary>
        Private coidField As Integer

        Private countryNameField As String

        ''' <summary>
        ''' countryCode is text with no length or case check here, so comparing codes from two
        ''' sources may need trimming and a case-insensitive comparison.
        ''' </summary>
        Private countryCodeField As String

        ''' <summary>
        ''' agencyList holds the same short Agency type as StateInfo and CountyInfo use, so code
        ''' that lists agencies can treat all three sources alike once it has checked each array for
        ''' Nothing.
        ''' </summary>
        Private agencyListField() As Agency

        Private stateListField() As State

        Public Property coid() As Integer
            Get
                Return Me.coidField
            End Get
            Set(value As Integer)
                Me.coidField = value
            End Set
        End Property

        Public Property countryName() As String
            Get
                Return Me.countryNameField
            End Get
            Set(value As String)
                Me.countryNameField = value
            End Set
        End Property

        Public Property countryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set(value As String)
                Me.countryCodeField = value
            End Set
        End Property

        Public Property agencyList() As Agency()
            Get
                Return Me.agencyListField
            End Get
            Set(value As Agency())
                Me.agencyListField = value
            End Set
        End Property

        Public Property stateList() As State()
            Get
                Return Me.stateListField
            End Get
            Set(value As State())
                Me.stateListField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Short state entry with only id, name and code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class State

        Private stidField As Integer

        Private stateNameField As String

        ''' <summary>
        ''' stateCode exists on State but not on StateInfo, which has stateEntityType instead. Code
        ''' that needs both fields joins State and StateInfo by stid.
        ''' </summary>
        Private stateCodeField As String

        Public Property stid() As Integer
            Get
                Return Me.stidField
            End Get
            Set(value As Integer)
                Me.stidField = value
            End Set
        End Property

        Public Property stateName() As String
            Get
                Return Me.stateNameField
            End Get
            Set(value As String)
                Me.stateNameField = value
            End Set
        End Property

        Public Property stateCode() As String
            Get
                Return Me.stateCodeField
            End Get
            Set(value As String)
                Me.stateCodeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Short country entry. Unlike CountryInfo, it carries no agency or state lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class Country

        Private coidField As Integer

        Private countryNameField As String

        Private countryCodeField As String

        Public Property coid() As Integer
            Get
                Return Me.coidField
            End Get
            Set(value As Integer)
                Me.coidField = value
            End Set
        End Property

        Public Property countryName() As String
            Get
                Return Me.countryNameField
            End Get
            Set(value As String)
                Me.countryNameField = value
            End Set
        End Property

        Public Property countryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set(value As String)
                Me.countryCodeField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Row that pairs an sType and sVoice value with a text description. Matching on sVoice alone
    ''' can pick a row with a different sType, because nothing here makes either field unique.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class trsVoiceDef

        ''' <summary>
        ''' The two fields act together as a key. With rows (sType 1, sVoice 2) and (sType 3, sVoice
        ''' 2), a TrsListDef with sType 3 and sVoice 2 must match the second row, while a lookup on
        ''' sVoice alone could stop at the first.
        ''' </summary>
        Private sTypeField As Integer

        Private sVoiceField As Integer

        ''' <summary>
        ''' sVoiceDescr is the only text in this row. A caller showing it for a TrsListDef must
        ''' handle finding no row, since nothing here guarantees that every pair has one.
        ''' </summary>
        Private sVoiceDescrField As String

        Public Property sType() As Integer
            Get
                Return Me.sTypeField
            End Get
            Set(value As Integer)
                Me.sTypeField = value
            End Set
        End Property

        Public Property sVoice() As Integer
            Get
                Return Me.sVoiceField
            End Get
            Set(value As Integer)
                Me.sVoiceField = value
            End Set
        End Property

        Public Property sVoiceDescr() As String
            Get
                Return Me.sVoiceDescrField
            End Get
            Set(value As String)
                Me.sVoiceDescrField = value
            End Set
        End Property

    End Class

End Namespace

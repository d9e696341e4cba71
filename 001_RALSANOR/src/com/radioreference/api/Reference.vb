' Describes the SOAP-encoded records exchanged with a remote web service: trunked systems, their
' sites and frequencies, talkgroups and their categories, and small lookup tables. It also defines
' the argument objects passed to completion handlers of asynchronous calls. Each data class is
' only private fields behind get/set properties with no logic, so XmlSerializer can create an
' instance and fill it from a response, including nested arrays such as TrsSite.siteFreqs and
' single objects such as Trs.fleetmap. Each completion class stores the raw result array with an
' exception and a cancel flag. Its Result property rethrows any failure before casting slot 0 to
' the expected type, so handlers should test Error and Cancelled before reading Result.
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
    ''' Lookup row that pairs two integer codes with a description. Trs has integer sType and
    ''' sFlavor properties with the same names, so a row matches a Trs only when both values are
    ''' equal. The SoapType attribute names the XML namespace used for this type in SOAP-encoded
    ''' messages, and it has to match the namespace the service writes. DebuggerStepThrough makes
    ''' the debugger step over these accessors, so breakpoints must go inside them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class trsFlavorDef
        
        ''' <summary>
        ''' Starts at 0 on a new object and stays 0 when a response leaves it out, so 0 cannot tell
        ''' a real code from an absent one.
        ''' </summary>
        Private sTypeField As Integer
        
        ''' <summary>
        ''' Stored next to sType in every row. A lookup that compares only this number can pick the
        ''' wrong description when two rows share it under different sType values.
        ''' </summary>
        Private sFlavorField As Integer
        
        ''' <summary>
        ''' Starts as Nothing and stays Nothing when the element is absent; an element that is
        ''' present but empty gives an empty string. Callers should test for Nothing before calling
        ''' string methods on it.
        ''' </summary>
        Private sFlavorDescrField As String
        
        ''' <summary>
        ''' Plain pass-through with no range check, so any Integer is accepted, negatives included.
        ''' </summary>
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
        
        Public Property sFlavorDescr() As String
            Get
                Return Me.sFlavorDescrField
            End Get
            Set
                Me.sFlavorDescrField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Lookup row keyed by a single integer, unlike trsFlavorDef, which needs a pair. It carries
    ''' the text shown for that code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class trsTypeDef
        
        ''' <summary>
        ''' Compared by value against Trs.sType when resolving a description. Nothing here rejects
        ''' unknown or negative codes.
        ''' </summary>
        Private sTypeField As Integer
        
        ''' <summary>
        ''' Nothing until the serializer or a caller sets it, so display code needs a fallback for
        ''' rows without text.
        ''' </summary>
        Private sTypeDescrField As String
        
        Public Property sType() As Integer
            Get
                Return Me.sTypeField
            End Get
            Set
                Me.sTypeField = value
            End Set
        End Property
        
        Public Property sTypeDescr() As String
            Get
                Return Me.sTypeDescrField
            End Get
            Set
                Me.sTypeDescrField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Lookup row that pairs an integer with a name. Its value property is renamed in VB but keeps
    ''' its wire name through an attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class mode
        
        ''' <summary>
        ''' Backing field for mode1. Its VB name has no effect on the XML element name.
        ''' </summary>
        Private mode1Field As Integer
        
        Private modeNameField As String
        
        ''' <summary>
        ''' SoapElementAttribute maps this property to the element named mode, so the XML keeps that
        ''' name while VB code uses mode1. Renaming the property leaves serialization intact, but
        ''' editing the attribute string stops the value from being read.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute("mode")>  _
        Public Property mode1() As Integer
            Get
                Return Me.mode1Field
            End Get
            Set
                Me.mode1Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free text that stays Nothing when absent. The class does not check it for uniqueness.
        ''' </summary>
        Public Property modeName() As String
            Get
                Return Me.modeNameField
            End Get
            Set
                Me.modeNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One frequency entry of a site, held in the TrsSite.siteFreqs array. Only lcn and freq are
    ''' numeric; the other parts are kept as text and are never parsed here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class TrsSiteFreq
        
        ''' <summary>
        ''' Integer that defaults to 0 when absent. Nothing here ties it to the entry's position in
        ''' the siteFreqs array.
        ''' </summary>
        Private lcnField As Integer
        
        ''' <summary>
        ''' Decimal keeps the exact decimal digits from the response, so a value such as 851.0125
        ''' round-trips unchanged. A Double would hold only the nearest binary fraction, and that
        ''' can break equality tests.
        ''' </summary>
        Private freqField As Decimal
        
        ''' <summary>
        ''' Text passed through as received. The class gives no fixed set of values for it.
        ''' </summary>
        Private useField As String
        
        ''' <summary>
        ''' Kept as a String rather than a number, so it is neither range-checked nor converted, and
        ''' comparisons are textual: "01" and "1" differ.
        ''' </summary>
        Private colorCodeField As String
        
        ''' <summary>
        ''' String identifier. Because it is text, sorting is alphabetical, so "10" orders before
        ''' "9".
        ''' </summary>
        Private ch_idField As String
        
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
        
        Public Property colorCode() As String
            Get
                Return Me.colorCodeField
            End Get
            Set
                Me.colorCodeField = value
            End Set
        End Property
        
        Public Property ch_id() As String
            Get
                Return Me.ch_idField
            End Get
            Set
                Me.ch_idField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps one string so that TrsSite.siteLicenses can be an array of objects, each serialized as
    ''' its own element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class TrsSiteLicense
        
        ''' <summary>
        ''' Stays Nothing when the element is absent. Loops over siteLicenses should allow for
        ''' entries whose value is Nothing.
        ''' </summary>
        Private licenseField As String
        
        ''' <summary>
        ''' The getter returns the stored reference and the setter replaces it, with no trimming or
        ''' validation.
        ''' </summary>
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
    ''' Full record for one site of a trunked system. The serializer fills its scalars and four
    ''' arrays: rectangles, siteLicenses, siteFreqs and bandplan. Any array stays Nothing when the
    ''' response has no entries, so loops must test for Nothing first. The getters return the stored
    ''' array itself, not a copy, so changing an element changes this object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class TrsSite
        
        ''' <summary>
        ''' Separate from sid below. The class keeps both and never checks one against the other.
        ''' </summary>
        Private siteIdField As Integer
        
        ''' <summary>
        ''' Integer that defaults to 0. TalkgroupCat carries a property with the same name and type.
        ''' </summary>
        Private sidField As Integer
        
        ''' <summary>
        ''' Separate from siteId and zoneNumber. No ordering or uniqueness is enforced across sites.
        ''' </summary>
        Private siteNumberField As Integer
        
        ''' <summary>
        ''' Free text that stays Nothing when absent.
        ''' </summary>
        Private siteDescrField As String
        
        ''' <summary>
        ''' Integer paired with the text in zoneDescr. The two are set independently, so they can
        ''' disagree.
        ''' </summary>
        Private zoneNumberField As Integer
        
        Private zoneDescrField As String
        
        ''' <summary>
        ''' Integer that defaults to 0 when the element is absent.
        ''' </summary>
        Private rfssField As Integer
        
        ''' <summary>
        ''' Held as text while ran below is an Integer, so the two need different comparison and
        ''' formatting code.
        ''' </summary>
        Private nacField As String
        
        ''' <summary>
        ''' Integer that defaults to 0, so an absent value reads the same as 0.
        ''' </summary>
        Private ranField As Integer
        
        ''' <summary>
        ''' A single String, not an array. This class does no splitting or parsing of it.
        ''' </summary>
        Private siteNeighborsField As String
        
        Private siteLocationField As String
        
        ''' <summary>
        ''' The numeric partner of siteCt. Both are set independently and nothing keeps them
        ''' consistent.
        ''' </summary>
        Private siteCtidField As Integer
        
        ''' <summary>
        ''' Text kept beside siteCtid. Either may be set without the other.
        ''' </summary>
        Private siteCtField As String
        
        ''' <summary>
        ''' String that is never interpreted here. It is unrelated to the mode lookup class, whose
        ''' value is an Integer.
        ''' </summary>
        Private siteModulationField As String
        
        Private siteNotesField As String
        
        ''' <summary>
        ''' Decimal so that coordinates keep their exact digits. An absent value leaves 0, which is
        ''' also a valid coordinate.
        ''' </summary>
        Private latField As Decimal
        
        ''' <summary>
        ''' Same rules as lat: Decimal, and 0 when absent.
        ''' </summary>
        Private lonField As Decimal
        
        ''' <summary>
        ''' Decimal with no unit attached in this class, and 0 when absent.
        ''' </summary>
        Private rangeField As Decimal
        
        ''' <summary>
        ''' Stays Nothing when the response lists no entries. The property hands out this same
        ''' array.
        ''' </summary>
        Private rectanglesField() As Rectangle
        
        ''' <summary>
        ''' Stored as an Integer, and nothing here limits it to 0 and 1, so flag-style tests should
        ''' compare with 0 rather than match 1.
        ''' </summary>
        Private splinterField As Integer
        
        ''' <summary>
        ''' Same treatment as splinter: an Integer that defaults to 0, with no range check.
        ''' </summary>
        Private rebandedField As Integer
        
        ''' <summary>
        ''' Integer that defaults to 0. No relation to siteModulation is enforced.
        ''' </summary>
        Private tdma_ccField As Integer
        
        ''' <summary>
        ''' Array of single-string wrappers that stays Nothing when no licenses are sent.
        ''' </summary>
        Private siteLicensesField() As TrsSiteLicense
        
        ''' <summary>
        ''' Array of per-frequency entries that stays Nothing when none are sent. Its elements are
        ''' not sorted by lcn or freq here.
        ''' </summary>
        Private siteFreqsField() As TrsSiteFreq
        
        ''' <summary>
        ''' Site-level band plan entries using the same element type as Trs.bandplan. The two arrays
        ''' are independent objects.
        ''' </summary>
        Private bandplanField() As trsBandplanDef
        
        Public Property siteId() As Integer
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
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
        
        Public Property siteNumber() As Integer
            Get
                Return Me.siteNumberField
            End Get
            Set
                Me.siteNumberField = value
            End Set
        End Property
        
        Public Property siteDescr() As String
            Get
                Return Me.siteDescrField
            End Get
            Set
                Me.siteDescrField = value
            End Set
        End Property
        
        Public Property zoneNumber() As Integer
            Get
                Return Me.zoneNumberField
            End Get
            Set
                Me.zoneNumberField = value
            End Set
        End Property
        
        Public Property zoneDescr() As String
            Get
                Return Me.zoneDescrField
            End Get
            Set
                Me.zoneDescrField = value
            End Set
        End Property
        
        Public Property rfss() As Integer
            Get
                Return Me.rfssField
            End Get
            Set
                Me.rfssField = value
            End Set
        End Property
        
        Public Property nac() As String
            Get
                Return Me.nacField
            End Get
            Set
                Me.nacField = value
            End Set
        End Property
        
        Public Property ran() As Integer
            Get
                Return Me.ranField
            End Get
            Set
                Me.ranField = value
            End Set
        End Property
        
        Public Property siteNeighbors() As String
            Get
                Return Me.siteNeighborsField
            End Get
            Set
                Me.siteNeighborsField = value
            End Set
        End Property
        
        Public Property siteLocation() As String
            Get
                Return Me.siteLocationField
            End Get
            Set
                Me.siteLocationField = value
            End Set
        End Property
        
        Public Property siteCtid() As Integer
            Get
                Return Me.siteCtidField
            End Get
            Set
                Me.siteCtidField = value
            End Set
        End Property
        
        Public Property siteCt() As String
            Get
                Return Me.siteCtField
            End Get
            Set
                Me.siteCtField = value
            End Set
        End Property
        
        Public Property siteModulation() As String
            Get
                Return Me.siteModulationField
            End Get
            Set
                Me.siteModulationField = value
            End Set
        End Property
        
        Public Property siteNotes() As String
            Get
                Return Me.siteNotesField
            End Get
            Set
                Me.siteNotesField = value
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
        
        ''' <summary>
        ''' The setter stores the caller's array reference, so later edits the caller makes to that
        ''' array show through this property.
        ''' </summary>
        Public Property rectangles() As Rectangle()
            Get
                Return Me.rectanglesField
            End Get
            Set
                Me.rectanglesField = value
            End Set
        End Property
        
        Public Property splinter() As Integer
            Get
                Return Me.splinterField
            End Get
            Set
                Me.splinterField = value
            End Set
        End Property
        
        Public Property rebanded() As Integer
            Get
                Return Me.rebandedField
            End Get
            Set
                Me.rebandedField = value
            End Set
        End Property
        
        Public Property tdma_cc() As Integer
            Get
                Return Me.tdma_ccField
            End Get
            Set
                Me.tdma_ccField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the stored array directly. Assigning Nothing clears it, and the serializer then
        ''' writes no entries.
        ''' </summary>
        Public Property siteLicenses() As TrsSiteLicense()
            Get
                Return Me.siteLicensesField
            End Get
            Set
                Me.siteLicensesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Callers iterating this must handle Nothing as well as a zero-length array, because both
        ''' can occur.
        ''' </summary>
        Public Property siteFreqs() As TrsSiteFreq()
            Get
                Return Me.siteFreqsField
            End Get
            Set
                Me.siteFreqsField = value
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
    End Class
    
    ''' <summary>
    ''' Band plan entry whose three parts are strings, so arithmetic needs an explicit parse. Under
    ''' Option Strict Off a String used in a numeric expression is converted at run time instead,
    ''' and text that is not a number throws InvalidCastException at that point.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class trsBandplanDef
        
        ''' <summary>
        ''' Text that is never converted here. Parse it with an invariant culture if a decimal point
        ''' is expected, so that a comma-decimal locale does not misread it.
        ''' </summary>
        Private baseField As String
        
        ''' <summary>
        ''' String, so "12.5" and "12.50" are different values under comparison even though they are
        ''' numerically equal.
        ''' </summary>
        Private spacingField As String
        
        ''' <summary>
        ''' String that may carry a sign. No numeric meaning is enforced by this class.
        ''' </summary>
        Private offsetField As String
        
        Public Property base() As String
            Get
                Return Me.baseField
            End Get
            Set
                Me.baseField = value
            End Set
        End Property
        
        Public Property spacing() As String
            Get
                Return Me.spacingField
            End Get
            Set
                Me.spacingField = value
            End Set
        End Property
        
        Public Property offset() As String
            Get
                Return Me.offsetField
            End Get
            Set
                Me.offsetField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Eight independent string slots, b0 through b7. No count or order is enforced, and slots a
    ''' response does not fill stay Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class TrsFleetmap
        
        ''' <summary>
        ''' First slot, with the same rules as the rest: text as received, Nothing when absent.
        ''' </summary>
        Private b0Field As String
        
        Private b1Field As String
        
        Private b2Field As String
        
        Private b3Field As String
        
        Private b4Field As String
        
        Private b5Field As String
        
        Private b6Field As String
        
        Private b7Field As String
        
        ''' <summary>
        ''' Pass-through accessor; setting one slot never affects the others.
        ''' </summary>
        Public Property b0() As String
            Get
                Return Me.b0Field
            End Get
            Set
                Me.b0Field = value
            End Set
        End Property
        
        Public Property b1() As String
            Get
                Return Me.b1Field
            End Get
            Set
                Me.b1Field = value
            End Set
        End Property
        
        Public Property b2() As String
            Get
                Return Me.b2Field
            End Get
            Set
                Me.b2Field = value
            End Set
        End Property
        
        Public Property b3() As String
            Get
                Return Me.b3Field
            End Get
            Set
                Me.b3Field = value
            End Set
        End Property
        
        Public Property b4() As String
            Get
                Return Me.b4Field
            End Get
            Set
                Me.b4Field = value
            End Set
        End Property
        
        Public Property b5() As String
            Get
                Return Me.b5Field
            End Get
            Set
                Me.b5Field = value
            End Set
        End Property
        
        Public Property b6() As String
            Get
                Return Me.b6Field
            End Get
            Set
                Me.b6Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last of the eight slots. Code that walks them must list all eight names explicitly,
        ''' because they are not an array.
        ''' </summary>
        Public Property b7() As String
            Get
                Return Me.b7Field
            End Get
            Set
                Me.b7Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Four string values kept together as one row. Trs.sysid is an array of these, so more than
    ''' one row can be present for a system.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class trsSysidDef
        
        ''' <summary>
        ''' Text, so hexadecimal-looking values pass through unconverted. Compare them
        ''' case-insensitively if mixed case can arrive.
        ''' </summary>
        Private sysidField As String
        
        ''' <summary>
        ''' String with no link to TrsSite.siteCt enforced here.
        ''' </summary>
        Private ctField As String
        
        ''' <summary>
        ''' Text; nothing here checks its length or format.
        ''' </summary>
        Private wacnField As String
        
        ''' <summary>
        ''' Free text that stays Nothing when absent.
        ''' </summary>
        Private modelField As String
        
        Public Property sysid() As String
            Get
                Return Me.sysidField
            End Get
            Set
                Me.sysidField = value
            End Set
        End Property
        
        Public Property ct() As String
            Get
                Return Me.ctField
            End Get
            Set
                Me.ctField = value
            End Set
        End Property
        
        Public Property wacn() As String
            Get
                Return Me.wacnField
            End Get
            Set
                Me.wacnField = value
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
    End Class
    
    ''' <summary>
    ''' Wraps a single Integer so that Trs.sState can be an array of objects, each written as its
    ''' own element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class stid
        
        ''' <summary>
        ''' Defaults to 0, so an element left empty by the response reads as 0.
        ''' </summary>
        Private stid1Field As Integer
        
        ''' <summary>
        ''' Mapped to the element name stid through SoapElementAttribute, so the VB name stid1 can
        ''' change but the attribute string must stay as it is.
        ''' </summary>
        <System.Xml.Serialization.SoapElementAttribute("stid")>  _
        Public Property stid1() As Integer
            Get
                Return Me.stid1Field
            End Get
            Set
                Me.stid1Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a single Integer so that Trs.sCounty can be an array of objects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class ctid
        
        ''' <summary>
        ''' Defaults to 0, just like stid1.
        ''' </summary>
        Private ctid1Field As Integer
        
        ''' <summary>
        ''' SoapElementAttribute keeps the wire name ctid while VB code reads ctid1.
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
    ''' Main record for one trunked system. It combines scalar codes, location data, arrays of
    ''' wrapped integers and definitions, and one fleetmap object. Every array and the fleetmap stay
    ''' Nothing unless the response supplies them, and the getters expose the stored references
    ''' directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class Trs
        
        ''' <summary>
        ''' Free text that stays Nothing when absent.
        ''' </summary>
        Private sNameField As String
        
        ''' <summary>
        ''' Matches trsTypeDef.sType by value when resolving its description.
        ''' </summary>
        Private sTypeField As Integer
        
        ''' <summary>
        ''' Matches trsFlavorDef rows only together with sType, because those rows store both
        ''' numbers.
        ''' </summary>
        Private sFlavorField As Integer
        
        ''' <summary>
        ''' Integer code that defaults to 0. Its lookup rows are of a type declared elsewhere.
        ''' </summary>
        Private sVoiceField As Integer
        
        ''' <summary>
        ''' A single String, while county and state are arrays below, so this holds one value, not a
        ''' list.
        ''' </summary>
        Private sCityField As String
        
        ''' <summary>
        ''' Array of ctid wrappers rather than raw integers. Read each number through ctid1, and
        ''' expect Nothing when no entries were sent.
        ''' </summary>
        Private sCountyField() As ctid
        
        ''' <summary>
        ''' Array of stid wrappers; read each number through stid1. It can hold several entries or
        ''' be Nothing.
        ''' </summary>
        Private sStateField() As stid
        
        ''' <summary>
        ''' Text, not a wrapped integer as county and state are.
        ''' </summary>
        Private sCountryField As String
        
        ''' <summary>
        ''' Decimal coordinate that defaults to 0 when absent.
        ''' </summary>
        Private latField As Decimal
        
        Private lonField As Decimal
        
        Private rangeField As Decimal
        
        ''' <summary>
        ''' Same shape as TrsSite.rectangles but a separate array, so the two can differ.
        ''' </summary>
        Private rectanglesField() As Rectangle
        
        ''' <summary>
        ''' Date is a value type, so an absent element leaves the default Date value rather than
        ''' Nothing. Test against Date.MinValue before displaying it.
        ''' </summary>
        Private lastUpdatedField As Date
        
        ''' <summary>
        ''' Array that can list several system id rows, or be Nothing.
        ''' </summary>
        Private sysidField() As trsSysidDef
        
        ''' <summary>
        ''' System-wide band plan. Sites carry their own bandplan arrays, which this class does not
        ''' merge with this one.
        ''' </summary>
        Private bandplanField() As trsBandplanDef
        
        ''' <summary>
        ''' A single object, not an array. It is Nothing when the response omits it, so reading b0
        ''' through b7 needs a Nothing check first.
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
        
        Public Property sCounty() As ctid()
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
        
        ''' <summary>
        ''' Returns the stored array. Sorting it in place reorders the array held by this object.
        ''' </summary>
        Public Property rectangles() As Rectangle()
            Get
                Return Me.rectanglesField
            End Get
            Set
                Me.rectanglesField = value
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
        
        ''' <summary>
        ''' The setter stores the reference, so one TrsFleetmap instance can end up shared between
        ''' two Trs objects if a caller assigns it twice.
        ''' </summary>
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
    ''' Category that groups talkgroups within a system. Talkgroup has a tgCid property with the
    ''' same name and type, so talkgroups can be grouped by matching that value. Location fields
    ''' repeat the shape used by Trs and TrsSite.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class TalkgroupCat
        
        ''' <summary>
        ''' Integer key that defaults to 0. Compared by value with Talkgroup.tgCid.
        ''' </summary>
        Private tgCidField As Integer
        
        ''' <summary>
        ''' Integer with the same name as TrsSite.sid. No link between them is checked here.
        ''' </summary>
        Private sidField As Integer
        
        ''' <summary>
        ''' Free text that stays Nothing when absent.
        ''' </summary>
        Private tgCnameField As String
        
        ''' <summary>
        ''' Integer that callers can use to order categories. Equal values are possible, so a stable
        ''' sort keeps the response order for ties.
        ''' </summary>
        Private tgSortField As Integer
        
        ''' <summary>
        ''' Integer code stored as received. This class applies no sorting itself.
        ''' </summary>
        Private tgSortByField As Integer
        
        Private latField As Decimal
        
        Private lonField As Decimal
        
        ''' <summary>
        ''' Decimal that defaults to 0 when absent.
        ''' </summary>
        Private rangeField As Decimal
        
        Private rectanglesField() As Rectangle
        
        ''' <summary>
        ''' Default Date value when absent, just like Trs.lastUpdated.
        ''' </summary>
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
        
        Public Property rectangles() As Rectangle()
            Get
                Return Me.rectanglesField
            End Get
            Set
                Me.rectanglesField = value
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
    ''' One talkgroup row. It holds numeric ids, several text parts, a Boolean, an encryption
    ''' integer, an array of tag objects, a category key and a date. All are set independently with
    ''' no checks between them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9222.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://api.radioreference.com/soap2")>  _
    Public Class Talkgroup
        
        ''' <summary>
        ''' Integer id that defaults to 0. It is separate from tgDec, and nothing keeps the two
        ''' equal.
        ''' </summary>
        Private tgIdField As Integer
        
        ''' <summary>
        ''' Integer kept beside tgId. A response may fill one and not the other, leaving that one at
        ''' 0.
        ''' </summary>
        Private tgDecField As Integer
        
        ''' <summary>
        ''' Text that is never parsed here.
        ''' </summary>
        Private tgSubfleetField As String
        
        ''' <summary>
        ''' Boolean that defaults to False, so an absent value reads as False.
        ''' </summary>
        Private tgLtrField As Boolean
        
        ''' <summary>
        ''' String, so slot values are compared as text.
        ''' </summary>
        Private tgSlotField As String
        
        Private tgDescrField As String
        
        ''' <summary>
        ''' Text that may be Nothing. Display code should fall back to tgDescr or another field when
        ''' it is.
        ''' </summary>
        Private tgAlphaField As String
        
        ''' <summary>
        ''' String here while mode.mode1 is an Integer, so comparing the two needs a conversion on
        ''' one side. Under Option Strict Off that conversion can happen implicitly and throw at run
        ''' time on non-numeric text.
        ''' </summary>
        Private tgModeField As String
        
        ''' <summary>
        ''' Integer with no range check. It defaults to 0 when absent.
        ''' </summary>
        Private encField As Integer
        
        ''' <summary>
        ''' Array of tag objects that stays Nothing when none are sent. The getter returns the same
        ''' array.
        ''' </summary>
        Private tagsField() As tag
        
        ''' <summary>
        ''' Same name and type as TalkgroupCat.tgCid. Grouping talkgroups under categories would
        ''' match on this value.
        ''' </summary>
        Private tgCidField As Integer
        
        ''' <summary>
        ''' Ordering value within a category. Ties are possible and are not resolved here.
        ''' </summary>
        Private tgSortField As Integer
        
        ''' <summary>
        ''' Date value type, left at its default when the response omits it.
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
        
        Public Property tgSlot() As String
            Get
                Return Me.tgSlotField
            End Get
            Set
                Me.tgSlotField = value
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
        
        Public Property enc() As Integer
            Get
                Return Me.encField
            End Get
            Set
                Me.encField = value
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
    ''' Delivers the talkgroup array from an asynchronous call to its completion handler. The base
    ''' class holds Error, Cancelled and UserState, and this class adds only the stored results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsTalkgroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array from the asynchronous call. Only index 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can construct it. The base constructor records
        ''' the exception, the cancel flag and the caller's state object, which the base class
        ''' exposes as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Not cached: each read repeats the failure check and the cast.
        ''' </summary>
        Public ReadOnly Property Result() As Talkgroup()
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled. The cast below is never reached
                ' on a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' CType throws InvalidCastException if slot 0 holds another type. A Nothing in the
                ' slot casts to Nothing, so an empty reply can surface as Nothing rather than a
                ' zero-length array.
                Return CType(Me.results(0),Talkgroup())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments carrying an array of TalkgroupCat. The layout matches
    ''' getTrsTalkgroupsCompletedEventArgs, with only the result type changed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsTalkgroupCatsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Guarded by the base-class check, so reading it after a cancelled call throws instead of
        ''' returning Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As TalkgroupCat()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TalkgroupCat())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for a call that returns one Trs object rather than an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the single Trs in slot 0. Its nested arrays may still be Nothing even on
        ''' success.
        ''' </summary>
        Public ReadOnly Property Result() As Trs
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Trs)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result is an array of TrsListDef elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsBySysidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Rethrows a stored failure first, then casts slot 0. A wrong element type there fails at
        ''' the cast, not later.
        ''' </summary>
        Public ReadOnly Property Result() As TrsListDef()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TrsListDef())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments carrying the TrsSite array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsSitesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The returned sites are the deserialized objects themselves, so edits to them change what
        ''' later reads of Result return.
        ''' </summary>
        Public ReadOnly Property Result() As TrsSite()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TrsSite())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result is an array of State elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStatesByListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Cancellation raises InvalidOperationException here, so a cancel-aware handler checks
        ''' Cancelled before touching this property.
        ''' </summary>
        Public ReadOnly Property Result() As State()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),State())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result is an array of County elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCountiesByListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same check-then-cast steps as the other Result properties, with County() as the target
        ''' type.
        ''' </summary>
        Public ReadOnly Property Result() As County()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),County())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result is an array of tag, the same element type as
    ''' Talkgroup.tags.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTagCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Casts slot 0 to tag(). Nothing in the slot comes back as Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As tag()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),tag())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result is an array of mode lookup rows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getModeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Each returned row exposes its number through mode1, because of the element mapping on
        ''' that class.
        ''' </summary>
        Public ReadOnly Property Result() As mode()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),mode())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result is the trsTypeDef lookup table.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Rows come back in the order the response listed them. No sorting happens here.
        ''' </summary>
        Public ReadOnly Property Result() As trsTypeDef()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),trsTypeDef())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result is the trsFlavorDef lookup table.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsFlavorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Match the returned rows to a Trs on both sType and sFlavor, because each row stores the
        ''' pair.
        ''' </summary>
        Public ReadOnly Property Result() As trsFlavorDef()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),trsFlavorDef())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result is an array of trsVoiceDef elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsVoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Check then cast, as in the other Result properties. Each read repeats both steps.
        ''' </summary>
        Public ReadOnly Property Result() As trsVoiceDef()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),trsVoiceDef())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result is an array of Country elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCountryListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws a TargetInvocationException when Error is set. The original exception is
        ''' available through its InnerException.
        ''' </summary>
        Public ReadOnly Property Result() As Country()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Country())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for a call that returns one CountryInfo object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCountryInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the single object from slot 0, or Nothing if the slot held Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As CountryInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CountryInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for a call that returns one StateInfo object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStateInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The Error check comes before the Cancelled check, so a call that both failed and was
        ''' cancelled raises the wrapped error.
        ''' </summary>
        Public ReadOnly Property Result() As StateInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StateInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for a call that returns one CountyInfo object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCountyInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guarded cast, with CountyInfo as the target type.
        ''' </summary>
        Public ReadOnly Property Result() As CountyInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CountyInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for a call that returns one AgencyInfo object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAgencyInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this inside a handler without checking Error first lets a network or service
        ''' failure escape as an exception.
        ''' </summary>
        Public ReadOnly Property Result() As AgencyInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AgencyInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result is an array of freq elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSubcatFreqsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Casts slot 0 to freq(). The elements are the deserialized objects, returned without
        ''' copying.
        ''' </summary>
        Public ReadOnly Property Result() As freq()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),freq())
            End Get
        End Property
    End Class
    
End Namespace

' Declares one callback signature for each remote reference-data operation, so code that starts an
' operation asynchronously can be told when it finishes. Each delegate is paired with its own
' completion-arguments class of the same prefix. Because of that pairing, the compiler rejects a
' handler written for one operation's completion when it is attached to another's. All of them
' share a two-parameter shape: the raising object as sender, and the typed arguments that carry
' the outcome. Being Sub delegates, they return nothing, so any result reaches the handler only
' through e.
Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.radioreference.api
    
    ''' <summary>
    ''' The attribute only records the producing tool and its version as metadata; it has no effect
    ''' on how the delegate is invoked. Declarations run alphabetically by operation name, fcc
    ''' before get before search. That order has no runtime meaning.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub fccGetCallsignCompletedEventHandler(ByVal sender As Object, ByVal e As fccGetCallsignCompletedEventArgs)
    
    ''' <summary>
    ''' sender is typed as Object rather than as the raising class, following the standard .NET
    ''' event signature. A handler that needs the raiser must therefore cast it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub fccGetProxCallsignsCompletedEventHandler(ByVal sender As Object, ByVal e As fccGetProxCallsignsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub fccGetRadioServiceCodeCompletedEventHandler(ByVal sender As Object, ByVal e As fccGetRadioServiceCodeCompletedEventArgs)
    
    ''' <summary>
    ''' Like every VB delegate this one is multicast: several handlers can be combined on one event
    ''' and run in the order they were attached. An unhandled exception in one stops those after it
    ''' from running.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getAgencyFreqsByTagCompletedEventHandler(ByVal sender As Object, ByVal e As getAgencyFreqsByTagCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getAgencyInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getAgencyInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getCountiesByListCompletedEventHandler(ByVal sender As Object, ByVal e As getCountiesByListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getCountryInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getCountryInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getCountryListCompletedEventHandler(ByVal sender As Object, ByVal e As getCountryListCompletedEventArgs)
    
    ''' <summary>
    ''' getAgencyFreqsByTag and getCountyFreqsByTag differ only in scope, yet each is bound to its
    ''' own arguments class. They therefore cannot share a handler type, and a handler for one
    ''' cannot read the other's results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getCountyFreqsByTagCompletedEventHandler(ByVal sender As Object, ByVal e As getCountyFreqsByTagCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getCountyInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getCountyInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getMetroAreaCompletedEventHandler(ByVal sender As Object, ByVal e As getMetroAreaCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getMetroAreaInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getMetroAreaInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getModeCompletedEventHandler(ByVal sender As Object, ByVal e As getModeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getStateInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getStateInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getStatesByListCompletedEventHandler(ByVal sender As Object, ByVal e As getStatesByListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getSubcatFreqsCompletedEventHandler(ByVal sender As Object, ByVal e As getSubcatFreqsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getTagCompletedEventHandler(ByVal sender As Object, ByVal e As getTagCompletedEventArgs)
    
    ''' <summary>
    ''' The eight getTrs-prefixed handlers run consecutively from here through getTrsVoice. Each has
    ''' a distinct arguments type, so a handler attached to one of these completions sees only that
    ''' operation's outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getTrsBySysidCompletedEventHandler(ByVal sender As Object, ByVal e As getTrsBySysidCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getTrsDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getTrsDetailsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getTrsFlavorCompletedEventHandler(ByVal sender As Object, ByVal e As getTrsFlavorCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getTrsSitesCompletedEventHandler(ByVal sender As Object, ByVal e As getTrsSitesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getTrsTalkgroupCatsCompletedEventHandler(ByVal sender As Object, ByVal e As getTrsTalkgroupCatsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getTrsTalkgroupsCompletedEventHandler(ByVal sender As Object, ByVal e As getTrsTalkgroupsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getTrsTypeCompletedEventHandler(ByVal sender As Object, ByVal e As getTrsTypeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getTrsVoiceCompletedEventHandler(ByVal sender As Object, ByVal e As getTrsVoiceCompletedEventArgs)
    
    ''' <summary>
    ''' Invoking a delegate runs its handlers synchronously on whatever thread raises the event. A
    ''' handler that touches thread-bound state, such as user-interface controls, depends on the
    ''' raising code having moved to that thread first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getUserDataCompletedEventHandler(ByVal sender As Object, ByVal e As getUserDataCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getUserFeedBroadcastsCompletedEventHandler(ByVal sender As Object, ByVal e As getUserFeedBroadcastsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub getZipcodeInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getZipcodeInfoCompletedEventArgs)
    
    ''' <summary>
    ''' The three search handlers close the list. Removing or renaming any delegate here breaks
    ''' every event declared with that type and every handler attached through it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub searchCountyFreqCompletedEventHandler(ByVal sender As Object, ByVal e As searchCountyFreqCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub searchMetroFreqCompletedEventHandler(ByVal sender As Object, ByVal e As searchMetroFreqCompletedEventArgs)
    
    ''' <summary>
    ''' Detaching with RemoveHandler succeeds only when given a delegate with the same target object
    ''' and method as the one attached. Otherwise the original handler stays attached and keeps
    ''' being called on later completions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0")>  _
    Public Delegate Sub searchStateFreqCompletedEventHandler(ByVal sender As Object, ByVal e As searchStateFreqCompletedEventArgs)
    
End Namespace

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.radioreference.api
    
    ''' <summary>
    ''' Client for the SOAP RPC binding. Each operation has a blocking method, two Async overloads
    ''' and a private completion handler that raises a matching event. The SoapInclude list names
    ''' the types the SOAP serializer must know for this binding, so keep it in step with the types
    ''' the replies use. DebuggerStepThrough makes the debugger step over these members unless a
    ''' breakpoint is set inside them. DesignerCategory("code") makes the IDE open the file as code,
    ''' not in a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RRWsdlBinding", [Namespace]:="http://api.radioreference.com/soap2"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(userFeedBroadcast)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(proxCallsignResult)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(fccRadioServiceCode)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(fccFrequency)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(fccLocation)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Metro)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(searchFreqResult)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(freq)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(sid)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(subcat)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(cat)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Agency)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Country)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(trsVoiceDef)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(trsFlavorDef)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(trsTypeDef)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(mode)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(County)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(State)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(TrsSiteFreq)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(TrsSiteLicense)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(TrsSite)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(TrsListDef)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(trsBandplanDef)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(trsSysidDef)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(stid)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(ctid)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Rectangle)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(TalkgroupCat)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(tag)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Talkgroup))>  _
    Public Class RRWsdl
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each field holds the completion delegate for one operation. It stays Nothing until that
        ''' operation's first Async call and is then reused for every later call on this instance.
        ''' </summary>
        Private getTrsTalkgroupsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set only inside getTrsTalkgroupCatsAsync and then handed to InvokeAsync; it points at
        ''' OngetTrsTalkgroupCatsOperationCompleted, so every completed getTrsTalkgroupCats call
        ''' ends up in that one handler.
        ''' </summary>
        Private getTrsTalkgroupCatsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getTrsDetailsAsync. It targets OngetTrsDetailsOperationCompleted, which raises
        ''' getTrsDetailsCompleted.
        ''' </summary>
        Private getTrsDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getTrsBySysidAsync. It targets OngetTrsBySysidOperationCompleted, the only
        ''' place getTrsBySysidCompleted is raised.
        ''' </summary>
        Private getTrsBySysidOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getTrsSitesAsync for OngetTrsSitesOperationCompleted. It is reused for every
        ''' background getTrsSites call on this instance.
        ''' </summary>
        Private getTrsSitesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getStatesByListAsync for OngetStatesByListOperationCompleted.
        ''' </summary>
        Private getStatesByListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getCountiesByListAsync for OngetCountiesByListOperationCompleted.
        ''' </summary>
        Private getCountiesByListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getTagAsync for OngetTagOperationCompleted.
        ''' </summary>
        Private getTagOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getModeAsync for OngetModeOperationCompleted.
        ''' </summary>
        Private getModeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getTrsTypeAsync for OngetTrsTypeOperationCompleted.
        ''' </summary>
        Private getTrsTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getTrsFlavorAsync for OngetTrsFlavorOperationCompleted.
        ''' </summary>
        Private getTrsFlavorOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getTrsVoiceAsync for OngetTrsVoiceOperationCompleted.
        ''' </summary>
        Private getTrsVoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getCountryListAsync for OngetCountryListOperationCompleted. It is the only
        ''' cached callback whose operation sends an empty argument array.
        ''' </summary>
        Private getCountryListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getCountryInfoAsync for OngetCountryInfoOperationCompleted.
        ''' </summary>
        Private getCountryInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getStateInfoAsync for OngetStateInfoOperationCompleted.
        ''' </summary>
        Private getStateInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getCountyInfoAsync for OngetCountyInfoOperationCompleted.
        ''' </summary>
        Private getCountyInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getAgencyInfoAsync for OngetAgencyInfoOperationCompleted.
        ''' </summary>
        Private getAgencyInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getSubcatFreqsAsync for OngetSubcatFreqsOperationCompleted.
        ''' </summary>
        Private getSubcatFreqsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by searchCountyFreqAsync for OnsearchCountyFreqOperationCompleted.
        ''' </summary>
        Private searchCountyFreqOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by searchStateFreqAsync for OnsearchStateFreqOperationCompleted.
        ''' </summary>
        Private searchStateFreqOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by searchMetroFreqAsync for OnsearchMetroFreqOperationCompleted.
        ''' </summary>
        Private searchMetroFreqOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getCountyFreqsByTagAsync for OngetCountyFreqsByTagOperationCompleted.
        ''' </summary>
        Private getCountyFreqsByTagOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getAgencyFreqsByTagAsync for OngetAgencyFreqsByTagOperationCompleted.
        ''' </summary>
        Private getAgencyFreqsByTagOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getMetroAreaAsync for OngetMetroAreaOperationCompleted.
        ''' </summary>
        Private getMetroAreaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getMetroAreaInfoAsync for OngetMetroAreaInfoOperationCompleted.
        ''' </summary>
        Private getMetroAreaInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getZipcodeInfoAsync for OngetZipcodeInfoOperationCompleted.
        ''' </summary>
        Private getZipcodeInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by fccGetCallsignAsync for OnfccGetCallsignOperationCompleted.
        ''' </summary>
        Private fccGetCallsignOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by fccGetRadioServiceCodeAsync for OnfccGetRadioServiceCodeOperationCompleted.
        ''' </summary>
        Private fccGetRadioServiceCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by fccGetProxCallsignsAsync for OnfccGetProxCallsignsOperationCompleted.
        ''' </summary>
        Private fccGetProxCallsignsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getUserDataAsync for OngetUserDataOperationCompleted.
        ''' </summary>
        Private getUserDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached by getUserFeedBroadcastsAsync for OngetUserFeedBroadcastsOperationCompleted. When
        ''' adding an operation, add a field like this one, an event, three methods and a handler
        ''' together, following the same naming.
        ''' </summary>
        Private getUserFeedBroadcastsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor switched default credentials on for a local URL. Any
        ''' call to the UseDefaultCredentials setter makes it True for the rest of the instance's
        ''' life.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Construction runs in a fixed order: the base protocol is set up, the endpoint is read
        ''' from settings, and then the credential mode is decided from that endpoint. Each later
        ''' step depends on the one before it.
        ''' </summary>
        Public Sub New()
            ' The base constructor must run first so that MyBase.Url and
            ' MyBase.UseDefaultCredentials exist before the Url setter and the local check below
            ' read them. At this point useDefaultCredentialsSetExplicitly still holds its Boolean
            ' default of False.
            MyBase.New
            ' The endpoint comes from the application settings and is assigned through the Shadows
            ' Url setter. A malformed settings value therefore makes construction throw, because
            ' the local check parses it.
            Me.Url = Global.My.MySettings.Default.ProScan_com_radioreference_api_RRWsdl
            ' When the configured URL is local, default credentials are switched on and recorded
            ' as automatic rather than chosen by the caller.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The next line must stay after this one. The Shadows setter used here sets the
                ' flag to True, and resetting it to False afterwards is what keeps this value
                ' automatic, so a later move to a remote Url can undo it.
                Me.UseDefaultCredentials = true
                ' Example: a settings URL with host localhost and port 8080 leaves credentials on
                ' and this flag False. Assigning a remote Url later then passes all three tests in
                ' the Url setter, and credentials are switched off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' The flag is True from the start for a non-local URL and nothing ever sets it
                ' back to False. From then on the Url setter never changes UseDefaultCredentials
                ' on this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows as well. Setting Url through a base-typed reference skips the automatic
        ''' credential adjustment below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The getter reads straight through to the base value, so it also shows changes
                ' made through a base-typed reference. Only the setter adds behaviour.
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are cleared only when three things hold: the old URL was
                ' local, the caller never set UseDefaultCredentials, and the new URL is not local.
                ' Moving from a remote URL to a local one never turns them on; only the
                ' constructor does that.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This goes through MyBase, so the explicit-set flag stays False. Using
                    ' Me.UseDefaultCredentials here would mark the value as the caller's choice
                    ' and block later automatic changes.
                    MyBase.UseDefaultCredentials = false
                End If
                ' This assignment must stay after the check above, which reads the previous URL
                ' from MyBase.Url. If it ran first, the check would test the new URL as both local
                ' and not local, and automatic credentials would never be turned off.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows rather than Overrides. Code that holds this object as a SoapHttpClientProtocol
        ''' reaches the base property directly, so the explicit-set flag is not updated.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' The getter only reads the base value, so the flag is not involved. Reading never
                ' marks anything as explicit.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Assigning the value the property already holds still counts as a choice. The
                ' next line runs unconditionally, so even UseDefaultCredentials =
                ' UseDefaultCredentials freezes the current setting against later Url changes.
                MyBase.UseDefaultCredentials = value
                ' Set even when the value is False. Any explicit choice, including turning
                ' credentials off, then stops the Url setter from overriding it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from the matching completion handler when an Async call ends with a result, an
        ''' error or a cancellation. It is raised only if a handler is attached at the moment the
        ''' call completes, so attach handlers before starting the call.
        ''' </summary>
        Public Event getTrsTalkgroupsCompleted As getTrsTalkgroupsCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetTrsTalkgroupCatsOperationCompleted. Its arguments carry the raw
        ''' Results array of a getTrsTalkgroupCats reply, together with Error, Cancelled and the
        ''' caller's userState.
        ''' </summary>
        Public Event getTrsTalkgroupCatsCompleted As getTrsTalkgroupCatsCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetTrsDetailsOperationCompleted, once for each finished
        ''' getTrsDetailsAsync call.
        ''' </summary>
        Public Event getTrsDetailsCompleted As getTrsDetailsCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetTrsBySysidOperationCompleted, once for each finished
        ''' getTrsBySysidAsync call.
        ''' </summary>
        Public Event getTrsBySysidCompleted As getTrsBySysidCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetTrsSitesOperationCompleted, once for each finished getTrsSitesAsync
        ''' call.
        ''' </summary>
        Public Event getTrsSitesCompleted As getTrsSitesCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetStatesByListOperationCompleted, once for each finished
        ''' getStatesByListAsync call.
        ''' </summary>
        Public Event getStatesByListCompleted As getStatesByListCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetCountiesByListOperationCompleted, once for each finished
        ''' getCountiesByListAsync call.
        ''' </summary>
        Public Event getCountiesByListCompleted As getCountiesByListCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetTagOperationCompleted, once for each finished getTagAsync call.
        ''' </summary>
        Public Event getTagCompleted As getTagCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetModeOperationCompleted, once for each finished getModeAsync call.
        ''' </summary>
        Public Event getModeCompleted As getModeCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetTrsTypeOperationCompleted, once for each finished getTrsTypeAsync
        ''' call.
        ''' </summary>
        Public Event getTrsTypeCompleted As getTrsTypeCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetTrsFlavorOperationCompleted, once for each finished
        ''' getTrsFlavorAsync call.
        ''' </summary>
        Public Event getTrsFlavorCompleted As getTrsFlavorCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetTrsVoiceOperationCompleted, once for each finished getTrsVoiceAsync
        ''' call.
        ''' </summary>
        Public Event getTrsVoiceCompleted As getTrsVoiceCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetCountryListOperationCompleted, once for each finished
        ''' getCountryListAsync call.
        ''' </summary>
        Public Event getCountryListCompleted As getCountryListCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetCountryInfoOperationCompleted, once for each finished
        ''' getCountryInfoAsync call.
        ''' </summary>
        Public Event getCountryInfoCompleted As getCountryInfoCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetStateInfoOperationCompleted, once for each finished
        ''' getStateInfoAsync call.
        ''' </summary>
        Public Event getStateInfoCompleted As getStateInfoCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetCountyInfoOperationCompleted, once for each finished
        ''' getCountyInfoAsync call.
        ''' </summary>
        Public Event getCountyInfoCompleted As getCountyInfoCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetAgencyInfoOperationCompleted, once for each finished
        ''' getAgencyInfoAsync call.
        ''' </summary>
        Public Event getAgencyInfoCompleted As getAgencyInfoCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetSubcatFreqsOperationCompleted, once for each finished
        ''' getSubcatFreqsAsync call.
        ''' </summary>
        Public Event getSubcatFreqsCompleted As getSubcatFreqsCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OnsearchCountyFreqOperationCompleted, once for each finished
        ''' searchCountyFreqAsync call.
        ''' </summary>
        Public Event searchCountyFreqCompleted As searchCountyFreqCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OnsearchStateFreqOperationCompleted, once for each finished
        ''' searchStateFreqAsync call.
        ''' </summary>
        Public Event searchStateFreqCompleted As searchStateFreqCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OnsearchMetroFreqOperationCompleted, once for each finished
        ''' searchMetroFreqAsync call.
        ''' </summary>
        Public Event searchMetroFreqCompleted As searchMetroFreqCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetCountyFreqsByTagOperationCompleted, once for each finished
        ''' getCountyFreqsByTagAsync call.
        ''' </summary>
        Public Event getCountyFreqsByTagCompleted As getCountyFreqsByTagCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetAgencyFreqsByTagOperationCompleted, once for each finished
        ''' getAgencyFreqsByTagAsync call.
        ''' </summary>
        Public Event getAgencyFreqsByTagCompleted As getAgencyFreqsByTagCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetMetroAreaOperationCompleted, once for each finished
        ''' getMetroAreaAsync call.
        ''' </summary>
        Public Event getMetroAreaCompleted As getMetroAreaCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetMetroAreaInfoOperationCompleted, once for each finished
        ''' getMetroAreaInfoAsync call.
        ''' </summary>
        Public Event getMetroAreaInfoCompleted As getMetroAreaInfoCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetZipcodeInfoOperationCompleted, once for each finished
        ''' getZipcodeInfoAsync call.
        ''' </summary>
        Public Event getZipcodeInfoCompleted As getZipcodeInfoCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OnfccGetCallsignOperationCompleted, once for each finished
        ''' fccGetCallsignAsync call.
        ''' </summary>
        Public Event fccGetCallsignCompleted As fccGetCallsignCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OnfccGetRadioServiceCodeOperationCompleted, once for each finished
        ''' fccGetRadioServiceCodeAsync call.
        ''' </summary>
        Public Event fccGetRadioServiceCodeCompleted As fccGetRadioServiceCodeCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OnfccGetProxCallsignsOperationCompleted, once for each finished
        ''' fccGetProxCallsignsAsync call.
        ''' </summary>
        Public Event fccGetProxCallsignsCompleted As fccGetProxCallsignsCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetUserDataOperationCompleted, once for each finished getUserDataAsync
        ''' call.
        ''' </summary>
        Public Event getUserDataCompleted As getUserDataCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OngetUserFeedBroadcastsOperationCompleted, once for each finished
        ''' getUserFeedBroadcastsAsync call.
        ''' </summary>
        Public Event getUserFeedBroadcastsCompleted As getUserFeedBroadcastsCompletedEventHandler
        
        ''' <summary>
        ''' The action URI and both namespaces must match the service's binding for the call to be
        ''' understood. Every operation below uses the same namespace pair.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getTrsTalkgroups", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getTrsTalkgroups(ByVal sid As Integer, ByVal tgCid As Integer, ByVal tgTag As Integer, ByVal tgDec As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> Talkgroup()
            ' Invoke looks up the operation by this method name, so the string must match the .NET
            ' method name exactly. The Object array must list the arguments in the same order as
            ' the parameters. Server faults are thrown from here as SoapException and transport
            ' failures as WebException.
            Dim results() As Object = Me.Invoke("getTrsTalkgroups", New Object() {sid, tgCid, tgTag, tgDec, authInfo})
            ' Element 0 holds the reply's single "return" part. CType passes Nothing through
            ' unchanged, so callers must handle Nothing as well as an empty array.
            Return CType(results(0),Talkgroup())
        End Function
        
        ''' <summary>
        ''' This short overload passes Nothing as userState. Completions of such calls carry no
        ''' state to tell them apart or to single one out for cancelling.
        ''' </summary>
        Public Overloads Sub getTrsTalkgroupsAsync(ByVal sid As Integer, ByVal tgCid As Integer, ByVal tgTag As Integer, ByVal tgDec As Integer, ByVal authInfo As authInfo)
            ' Forwarding keeps one code path, so the delegate caching and the InvokeAsync call
            ' exist only in the longer overload. A change to the argument list must be made in
            ' both signatures.
            Me.getTrsTalkgroupsAsync(sid, tgCid, tgTag, tgDec, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Integer arguments are boxed into the Object array when it is built. Later changes to the
        ''' caller's variables therefore cannot alter the values of a call that has already started.
        ''' </summary>
        Public Overloads Sub getTrsTalkgroupsAsync(ByVal sid As Integer, ByVal tgCid As Integer, ByVal tgTag As Integer, ByVal tgDec As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' The delegate is created on first use and kept in the field, so later calls reuse the
            ' same instance.
            If (Me.getTrsTalkgroupsOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so completions always come back to this
                ' object's handler and event, even when several client objects exist.
                Me.getTrsTalkgroupsOperationCompleted = AddressOf Me.OngetTrsTalkgroupsOperationCompleted
            End If
            ' Returns at once while the request runs in the background. When it ends, the cached
            ' callback is posted back through the synchronization context that InvokeAsync
            ' captured, which is the UI thread when the call starts there. userState comes back
            ' unchanged in the event arguments and is the key that CancelAsync uses.
            Me.InvokeAsync("getTrsTalkgroups", New Object() {sid, tgCid, tgTag, tgDec, authInfo}, Me.getTrsTalkgroupsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each finished background getTrsTalkgroups call, and only through the
        ''' delegate cached above. Blocking calls never pass through here.
        ''' </summary>
        Private Sub OngetTrsTalkgroupsOperationCompleted(ByVal arg As Object)
            ' The event's hidden backing field is Nothing when no handler is attached. In that
            ' case the result, including any error or cancellation, is dropped without notice.
            If (Not (Me.getTrsTalkgroupsCompletedEvent) Is Nothing) Then
                ' arg is the InvokeCompletedEventArgs that InvokeAsync hands to its callback. The
                ' cast only fails if this handler is called some other way.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on as received. A failed call
                ' reaches handlers through Error instead of being thrown on this path.
                RaiseEvent getTrsTalkgroupsCompleted(Me, New getTrsTalkgroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation name after # must match the string given to Invoke and InvokeAsync and the
        ''' method name below. In this RPC binding the parameter names also become the element names
        ''' in the request, so renaming sid changes what the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getTrsTalkgroupCats", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getTrsTalkgroupCats(ByVal sid As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> TalkgroupCat()
            ' Two arguments, in the order sid and authInfo. The array length must equal the
            ' parameter count of the method that Invoke finds by name.
            Dim results() As Object = Me.Invoke("getTrsTalkgroupCats", New Object() {sid, authInfo})
            ' The cast target must match the declared return type. If one changes, the other and
            ' the event args for this operation must change with it.
            Return CType(results(0),TalkgroupCat())
        End Function
        
        ''' <summary>
        ''' Calls started through this overload all share Nothing as their key, so they cannot be
        ''' told apart in getTrsTalkgroupCatsCompleted.
        ''' </summary>
        Public Overloads Sub getTrsTalkgroupCatsAsync(ByVal sid As Integer, ByVal authInfo As authInfo)
            ' Supplies Nothing as userState and adds nothing else.
            Me.getTrsTalkgroupCatsAsync(sid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns at once. The reply arrives only through
        ''' getTrsTalkgroupCatsCompleted, so attach a handler before calling.
        ''' </summary>
        Public Overloads Sub getTrsTalkgroupCatsAsync(ByVal sid As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' The lazy creation means the delegate field is Nothing on an instance that has never
            ' started this operation in the background.
            If (Me.getTrsTalkgroupCatsOperationCompleted Is Nothing) Then
                Me.getTrsTalkgroupCatsOperationCompleted = AddressOf Me.OngetTrsTalkgroupCatsOperationCompleted
            End If
            ' The same operation name and argument order as the blocking getTrsTalkgroupCats.
            ' Keeping the two in step lets either path reach the same remote operation.
            Me.InvokeAsync("getTrsTalkgroupCats", New Object() {sid, authInfo}, Me.getTrsTalkgroupCatsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg comes from InvokeAsync and is passed on as event arguments. Nothing is thrown here
        ''' even if the call failed.
        ''' </summary>
        Private Sub OngetTrsTalkgroupCatsOperationCompleted(ByVal arg As Object)
            ' Checking first means no event arguments object is created when nobody listens.
            If (Not (Me.getTrsTalkgroupCatsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is passed on, not just element 0. Picking out the
                ' TalkgroupCat array is left to the event arguments class.
                RaiseEvent getTrsTalkgroupCatsCompleted(Me, New getTrsTalkgroupCatsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a single Trs rather than an array, so check for Nothing before reading members.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getTrsDetails", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getTrsDetails(ByVal sid As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> Trs
            ' sid is the only key. An id the service does not know still produces a reply, or a
            ' SoapException if the service answers with a fault.
            Dim results() As Object = Me.Invoke("getTrsDetails", New Object() {sid, authInfo})
            ' A single Trs is cast here, not an array. If the reply's return part is empty, the
            ' caller receives Nothing.
            Return CType(results(0),Trs)
        End Function
        
        ''' <summary>
        ''' Shares the Nothing key with every other call started through this overload.
        ''' </summary>
        Public Overloads Sub getTrsDetailsAsync(ByVal sid As Integer, ByVal authInfo As authInfo)
            ' Forwards with Nothing as userState.
            Me.getTrsDetailsAsync(sid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed to InvokeAsync unchanged and comes back in getTrsDetailsCompleted,
        ''' where it tells concurrent detail requests apart.
        ''' </summary>
        Public Overloads Sub getTrsDetailsAsync(ByVal sid As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Created on first use only. Every later getTrsDetailsAsync call reuses the same
            ' delegate.
            If (Me.getTrsDetailsOperationCompleted Is Nothing) Then
                Me.getTrsDetailsOperationCompleted = AddressOf Me.OngetTrsDetailsOperationCompleted
            End If
            ' Arguments go in the order sid, authInfo, matching the blocking method.
            Me.InvokeAsync("getTrsDetails", New Object() {sid, authInfo}, Me.getTrsDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The completion path for getTrsDetails. It forwards whatever InvokeAsync reported.
        ''' </summary>
        Private Sub OngetTrsDetailsOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the finished call, including any fault, is silently
            ' dropped.
            If (Not (Me.getTrsDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel with the Results, so handlers must check them before
                ' reading the Trs.
                RaiseEvent getTrsDetailsCompleted(Me, New getTrsDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The system id is sent as text, unlike the integer ids elsewhere. The reply is an array,
        ''' so zero, one or several TrsListDef entries must be handled.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getTrsBySysid", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getTrsBySysid(ByVal sysid As String, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> TrsListDef()
            ' sysid is passed as text. Unlike an Integer, a string such as "007" keeps its leading
            ' zeros on the wire.
            Dim results() As Object = Me.Invoke("getTrsBySysid", New Object() {sysid, authInfo})
            ' An empty array and Nothing are both possible results, and they are different cases
            ' for callers.
            Return CType(results(0),TrsListDef())
        End Function
        
        ''' <summary>
        ''' Nothing is used as userState, so these calls cannot be singled out by CancelAsync.
        ''' </summary>
        Public Overloads Sub getTrsBySysidAsync(ByVal sysid As String, ByVal authInfo As authInfo)
            ' Forwards with Nothing as userState.
            Me.getTrsBySysidAsync(sysid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' A Nothing sysid is placed in the array as given. Nothing here checks it.
        ''' </summary>
        Public Overloads Sub getTrsBySysidAsync(ByVal sysid As String, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Same lazy caching as the other operations. The delegate is built once for each
            ' instance.
            If (Me.getTrsBySysidOperationCompleted Is Nothing) Then
                Me.getTrsBySysidOperationCompleted = AddressOf Me.OngetTrsBySysidOperationCompleted
            End If
            ' The order sysid, authInfo must match the parameters of getTrsBySysid, because
            ' InvokeAsync reuses that method's description.
            Me.InvokeAsync("getTrsBySysid", New Object() {sysid, authInfo}, Me.getTrsBySysidOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getTrsBySysid.
        ''' </summary>
        Private Sub OngetTrsBySysidOperationCompleted(ByVal arg As Object)
            ' Skips all work when getTrsBySysidCompleted has no handlers.
            If (Not (Me.getTrsBySysidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The TrsListDef array is reached through the event arguments built from
                ' invokeArgs.Results.
                RaiseEvent getTrsBySysidCompleted(Me, New getTrsBySysidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action and namespaces here must stay identical to the service binding for
        ''' getTrsSites, or the service will not recognise the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getTrsSites", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getTrsSites(ByVal sid As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> TrsSite()
            ' Sends sid with authInfo. The same sid also keys getTrsDetails and getTrsTalkgroups.
            Dim results() As Object = Me.Invoke("getTrsSites", New Object() {sid, authInfo})
            ' Returns TrsSite entries as an array. The caller must handle zero entries and
            ' Nothing.
            Return CType(results(0),TrsSite())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getTrsSitesAsync(ByVal sid As Integer, ByVal authInfo As authInfo)
            ' A background getTrsSites call started this way carries no caller state.
            Me.getTrsSitesAsync(sid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The sites arrive through getTrsSitesCompleted.
        ''' </summary>
        Public Overloads Sub getTrsSitesAsync(ByVal sid As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Same lazy caching as the other operations.
            If (Me.getTrsSitesOperationCompleted Is Nothing) Then
                ' Binds to this instance's handler.
                Me.getTrsSitesOperationCompleted = AddressOf Me.OngetTrsSitesOperationCompleted
            End If
            ' The argument array must list sid and then authInfo.
            Me.InvokeAsync("getTrsSites", New Object() {sid, authInfo}, Me.getTrsSitesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getTrsSites.
        ''' </summary>
        Private Sub OngetTrsSitesOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getTrsSitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards all four pieces of completion data unchanged.
                RaiseEvent getTrsSitesCompleted(Me, New getTrsSitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request array is passed as given. No check for Nothing, an empty array or repeated
        ''' ids happens on this side, so the reply is whatever the service returns for that input.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getStatesByList", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getStatesByList(ByVal request() As stid, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> State()
            ' request is the first element and authInfo the second. The array itself is the
            ' argument, not its items spread out.
            Dim results() As Object = Me.Invoke("getStatesByList", New Object() {request, authInfo})
            ' The count of returned State records need not equal the count of stid entries sent.
            ' Match them by content, not by position.
            Return CType(results(0),State())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getStatesByListAsync(ByVal request() As stid, ByVal authInfo As authInfo)
            ' Uses the Nothing key shared with the other short-overload calls.
            Me.getStatesByListAsync(request, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' request is placed in the argument array as it stands when this line runs.
        ''' </summary>
        Public Overloads Sub getStatesByListAsync(ByVal request() As stid, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getStatesByListOperationCompleted Is Nothing) Then
                ' Binds to this instance's handler.
                Me.getStatesByListOperationCompleted = AddressOf Me.OngetStatesByListOperationCompleted
            End If
            ' Same operation name and argument order as getStatesByList.
            Me.InvokeAsync("getStatesByList", New Object() {request, authInfo}, Me.getStatesByListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getStatesByList.
        ''' </summary>
        Private Sub OngetStatesByListOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getStatesByListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes on Results, Error, Cancelled and UserState unchanged.
                RaiseEvent getStatesByListCompleted(Me, New getStatesByListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same rules as getStatesByList for the county id array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getCountiesByList", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getCountiesByList(ByVal request() As ctid, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> County()
            ' Sends the ctid array and authInfo in that order.
            Dim results() As Object = Me.Invoke("getCountiesByList", New Object() {request, authInfo})
            ' As with getStatesByList, the result's length and order are whatever the service
            ' returns.
            Return CType(results(0),County())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getCountiesByListAsync(ByVal request() As ctid, ByVal authInfo As authInfo)
            ' These calls share the Nothing key.
            Me.getCountiesByListAsync(request, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same argument rules as the blocking getCountiesByList.
        ''' </summary>
        Public Overloads Sub getCountiesByListAsync(ByVal request() As ctid, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getCountiesByListOperationCompleted Is Nothing) Then
                ' Binds to this instance's handler.
                Me.getCountiesByListOperationCompleted = AddressOf Me.OngetCountiesByListOperationCompleted
            End If
            ' The operation name must match the blocking method's name.
            Me.InvokeAsync("getCountiesByList", New Object() {request, authInfo}, Me.getCountiesByListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getCountiesByList.
        ''' </summary>
        Private Sub OngetCountiesByListOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getCountiesByListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getCountiesByListCompleted(Me, New getCountiesByListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A single id still yields an array, which may hold zero or several entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getTag", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getTag(ByVal id As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> tag()
            ' id is boxed when the array is built. Passing Nothing for it in VB gives 0, which is
            ' sent as 0 rather than left out.
            Dim results() As Object = Me.Invoke("getTag", New Object() {id, authInfo})
            ' The result may be empty, Nothing, or hold several tag entries for one id.
            Return CType(results(0),tag())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getTagAsync(ByVal id As Integer, ByVal authInfo As authInfo)
            ' These calls share the Nothing key.
            Me.getTagAsync(id, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the getTag request in the background.
        ''' </summary>
        Public Overloads Sub getTagAsync(ByVal id As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getTagOperationCompleted Is Nothing) Then
                ' Binds to this instance's handler.
                Me.getTagOperationCompleted = AddressOf Me.OngetTagOperationCompleted
            End If
            ' The arguments are id and then authInfo.
            Me.InvokeAsync("getTag", New Object() {id, authInfo}, Me.getTagOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getTag.
        ''' </summary>
        Private Sub OngetTagOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getTagCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getTagCompleted(Me, New getTagCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter has the same name as the mode type. Inside the body, mode means the
        ''' Integer parameter; in the As clause, mode() names the type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getMode", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getMode(ByVal mode As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> mode()
            ' Inside the argument array, mode is the Integer value to look up.
            Dim results() As Object = Me.Invoke("getMode", New Object() {mode, authInfo})
            Return CType(results(0),mode())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getModeAsync(ByVal mode As Integer, ByVal authInfo As authInfo)
            ' These calls share the Nothing key.
            Me.getModeAsync(mode, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same Integer parameter is passed through to InvokeAsync.
        ''' </summary>
        Public Overloads Sub getModeAsync(ByVal mode As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getModeOperationCompleted Is Nothing) Then
                Me.getModeOperationCompleted = AddressOf Me.OngetModeOperationCompleted
            End If
            ' Order mode, authInfo.
            Me.InvokeAsync("getMode", New Object() {mode, authInfo}, Me.getModeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getMode.
        ''' </summary>
        Private Sub OngetModeOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getModeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getModeCompleted(Me, New getModeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getTrsType, getTrsFlavor and getTrsVoice share one shape: an Integer id plus authInfo,
        ''' returning an array of the matching definition type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getTrsType", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getTrsType(ByVal id As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> trsTypeDef()
            ' Sends id and authInfo in that order.
            Dim results() As Object = Me.Invoke("getTrsType", New Object() {id, authInfo})
            ' Returns trsTypeDef entries. The caller must handle an empty array or Nothing.
            Return CType(results(0),trsTypeDef())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getTrsTypeAsync(ByVal id As Integer, ByVal authInfo As authInfo)
            Me.getTrsTypeAsync(id, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getTrsTypeCompleted.
        ''' </summary>
        Public Overloads Sub getTrsTypeAsync(ByVal id As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getTrsTypeOperationCompleted Is Nothing) Then
                Me.getTrsTypeOperationCompleted = AddressOf Me.OngetTrsTypeOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getTrsType", New Object() {id, authInfo}, Me.getTrsTypeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getTrsType.
        ''' </summary>
        Private Sub OngetTrsTypeOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getTrsTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getTrsTypeCompleted(Me, New getTrsTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action URI differs from getTrsType only in its operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getTrsFlavor", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getTrsFlavor(ByVal id As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> trsFlavorDef()
            ' Sends id and authInfo in that order.
            Dim results() As Object = Me.Invoke("getTrsFlavor", New Object() {id, authInfo})
            ' Returns trsFlavorDef entries.
            Return CType(results(0),trsFlavorDef())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getTrsFlavorAsync(ByVal id As Integer, ByVal authInfo As authInfo)
            Me.getTrsFlavorAsync(id, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getTrsFlavorCompleted.
        ''' </summary>
        Public Overloads Sub getTrsFlavorAsync(ByVal id As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getTrsFlavorOperationCompleted Is Nothing) Then
                Me.getTrsFlavorOperationCompleted = AddressOf Me.OngetTrsFlavorOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getTrsFlavor", New Object() {id, authInfo}, Me.getTrsFlavorOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getTrsFlavor.
        ''' </summary>
        Private Sub OngetTrsFlavorOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getTrsFlavorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getTrsFlavorCompleted(Me, New getTrsFlavorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The same id-plus-authInfo shape as getTrsType and getTrsFlavor.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getTrsVoice", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getTrsVoice(ByVal id As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> trsVoiceDef()
            ' Sends id and authInfo in that order.
            Dim results() As Object = Me.Invoke("getTrsVoice", New Object() {id, authInfo})
            ' Returns trsVoiceDef entries.
            Return CType(results(0),trsVoiceDef())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getTrsVoiceAsync(ByVal id As Integer, ByVal authInfo As authInfo)
            Me.getTrsVoiceAsync(id, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getTrsVoiceCompleted.
        ''' </summary>
        Public Overloads Sub getTrsVoiceAsync(ByVal id As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getTrsVoiceOperationCompleted Is Nothing) Then
                Me.getTrsVoiceOperationCompleted = AddressOf Me.OngetTrsVoiceOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getTrsVoice", New Object() {id, authInfo}, Me.getTrsVoiceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getTrsVoice.
        ''' </summary>
        Private Sub OngetTrsVoiceOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getTrsVoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getTrsVoiceCompleted(Me, New getTrsVoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The method takes no parameters, so the request element carries no child parts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getCountryList", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getCountryList() As <System.Xml.Serialization.SoapElementAttribute("return")> Country()
            ' New Object(-1) {} is a zero-length array. This operation sends no arguments at all,
            ' not even authInfo.
            Dim results() As Object = Me.Invoke("getCountryList", New Object(-1) {})
            ' The whole country list comes back in one array. Nothing here pages or filters it.
            Return CType(results(0),Country())
        End Function
        
        ''' <summary>
        ''' No authInfo here either; the argument list stays empty for the background call too.
        ''' </summary>
        Public Overloads Sub getCountryListAsync()
            ' Passes Nothing as the only argument, which lands in userState.
            Me.getCountryListAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The only Async overload here with a single parameter. That parameter is the state key,
        ''' not request data.
        ''' </summary>
        Public Overloads Sub getCountryListAsync(ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getCountryListOperationCompleted Is Nothing) Then
                ' Binds to this instance's handler.
                Me.getCountryListOperationCompleted = AddressOf Me.OngetCountryListOperationCompleted
            End If
            ' The empty argument array must match the empty parameter list of getCountryList.
            Me.InvokeAsync("getCountryList", New Object(-1) {}, Me.getCountryListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getCountryList.
        ''' </summary>
        Private Sub OngetCountryListOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getCountryListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getCountryListCompleted(Me, New getCountryListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a single CountryInfo for one coid; the same single-object shape applies to the
        ''' state, county and agency info calls below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getCountryInfo", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getCountryInfo(ByVal coid As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> CountryInfo
            ' Sends coid and authInfo in that order.
            Dim results() As Object = Me.Invoke("getCountryInfo", New Object() {coid, authInfo})
            ' Casts to one CountryInfo. The caller should test for Nothing before use.
            Return CType(results(0),CountryInfo)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getCountryInfoAsync(ByVal coid As Integer, ByVal authInfo As authInfo)
            Me.getCountryInfoAsync(coid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getCountryInfoCompleted.
        ''' </summary>
        Public Overloads Sub getCountryInfoAsync(ByVal coid As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getCountryInfoOperationCompleted Is Nothing) Then
                Me.getCountryInfoOperationCompleted = AddressOf Me.OngetCountryInfoOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getCountryInfo", New Object() {coid, authInfo}, Me.getCountryInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getCountryInfo.
        ''' </summary>
        Private Sub OngetCountryInfoOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getCountryInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getCountryInfoCompleted(Me, New getCountryInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Here stid is an Integer parameter, while in getStatesByList it is a type used for the
        ''' request array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getStateInfo", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getStateInfo(ByVal stid As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> StateInfo
            ' The Integer stid is boxed into the array, not a stid object.
            Dim results() As Object = Me.Invoke("getStateInfo", New Object() {stid, authInfo})
            ' Casts to one StateInfo, which may be Nothing.
            Return CType(results(0),StateInfo)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getStateInfoAsync(ByVal stid As Integer, ByVal authInfo As authInfo)
            Me.getStateInfoAsync(stid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getStateInfoCompleted.
        ''' </summary>
        Public Overloads Sub getStateInfoAsync(ByVal stid As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getStateInfoOperationCompleted Is Nothing) Then
                Me.getStateInfoOperationCompleted = AddressOf Me.OngetStateInfoOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getStateInfo", New Object() {stid, authInfo}, Me.getStateInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getStateInfo.
        ''' </summary>
        Private Sub OngetStateInfoOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getStateInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getStateInfoCompleted(Me, New getStateInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ctid is an Integer parameter here, and a type in getCountiesByList.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getCountyInfo", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getCountyInfo(ByVal ctid As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> CountyInfo
            ' Sends the Integer ctid and authInfo.
            Dim results() As Object = Me.Invoke("getCountyInfo", New Object() {ctid, authInfo})
            ' Casts to one CountyInfo, which may be Nothing.
            Return CType(results(0),CountyInfo)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getCountyInfoAsync(ByVal ctid As Integer, ByVal authInfo As authInfo)
            Me.getCountyInfoAsync(ctid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getCountyInfoCompleted.
        ''' </summary>
        Public Overloads Sub getCountyInfoAsync(ByVal ctid As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getCountyInfoOperationCompleted Is Nothing) Then
                Me.getCountyInfoOperationCompleted = AddressOf Me.OngetCountyInfoOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getCountyInfo", New Object() {ctid, authInfo}, Me.getCountyInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getCountyInfo.
        ''' </summary>
        Private Sub OngetCountyInfoOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getCountyInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getCountyInfoCompleted(Me, New getCountyInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The same single-object shape as the country, state and county info calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getAgencyInfo", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getAgencyInfo(ByVal aid As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> AgencyInfo
            ' Sends aid and authInfo in that order.
            Dim results() As Object = Me.Invoke("getAgencyInfo", New Object() {aid, authInfo})
            ' Casts to one AgencyInfo, which may be Nothing.
            Return CType(results(0),AgencyInfo)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getAgencyInfoAsync(ByVal aid As Integer, ByVal authInfo As authInfo)
            Me.getAgencyInfoAsync(aid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getAgencyInfoCompleted.
        ''' </summary>
        Public Overloads Sub getAgencyInfoAsync(ByVal aid As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getAgencyInfoOperationCompleted Is Nothing) Then
                Me.getAgencyInfoOperationCompleted = AddressOf Me.OngetAgencyInfoOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getAgencyInfo", New Object() {aid, authInfo}, Me.getAgencyInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getAgencyInfo.
        ''' </summary>
        Private Sub OngetAgencyInfoOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getAgencyInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getAgencyInfoCompleted(Me, New getAgencyInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns freq records for one scid. getCountyFreqsByTag and getAgencyFreqsByTag return
        ''' the same freq type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getSubcatFreqs", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getSubcatFreqs(ByVal scid As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> freq()
            ' Sends scid and authInfo in that order.
            Dim results() As Object = Me.Invoke("getSubcatFreqs", New Object() {scid, authInfo})
            ' The freq array may be empty or Nothing.
            Return CType(results(0),freq())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getSubcatFreqsAsync(ByVal scid As Integer, ByVal authInfo As authInfo)
            Me.getSubcatFreqsAsync(scid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getSubcatFreqsCompleted.
        ''' </summary>
        Public Overloads Sub getSubcatFreqsAsync(ByVal scid As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getSubcatFreqsOperationCompleted Is Nothing) Then
                Me.getSubcatFreqsOperationCompleted = AddressOf Me.OngetSubcatFreqsOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getSubcatFreqs", New Object() {scid, authInfo}, Me.getSubcatFreqsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getSubcatFreqs.
        ''' </summary>
        Private Sub OngetSubcatFreqsOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getSubcatFreqsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getSubcatFreqsCompleted(Me, New getSubcatFreqsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' freq is a Decimal, so the digits given are sent exactly. For example, 155.475 stays
        ''' 155.475 with no binary rounding. tone is sent as the text supplied.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#searchCountyFreq", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function searchCountyFreq(ByVal ctid As Integer, ByVal freq As Decimal, ByVal tone As String, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> searchFreqResult()
            ' Four arguments in the order ctid, freq, tone, authInfo. Swapping freq and tone in
            ' the array would not compile-check, because the array holds Object.
            Dim results() As Object = Me.Invoke("searchCountyFreq", New Object() {ctid, freq, tone, authInfo})
            ' Results come back as searchFreqResult entries. An empty array is a valid answer for
            ' a frequency with no match.
            Return CType(results(0),searchFreqResult())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub searchCountyFreqAsync(ByVal ctid As Integer, ByVal freq As Decimal, ByVal tone As String, ByVal authInfo As authInfo)
            ' These calls share the Nothing key.
            Me.searchCountyFreqAsync(ctid, freq, tone, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Decimal freq is boxed as a Decimal, so its scale, such as 155.475, is kept for the
        ''' background call too.
        ''' </summary>
        Public Overloads Sub searchCountyFreqAsync(ByVal ctid As Integer, ByVal freq As Decimal, ByVal tone As String, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.searchCountyFreqOperationCompleted Is Nothing) Then
                Me.searchCountyFreqOperationCompleted = AddressOf Me.OnsearchCountyFreqOperationCompleted
            End If
            ' The same four-element order as the blocking searchCountyFreq.
            Me.InvokeAsync("searchCountyFreq", New Object() {ctid, freq, tone, authInfo}, Me.searchCountyFreqOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for searchCountyFreq.
        ''' </summary>
        Private Sub OnsearchCountyFreqOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.searchCountyFreqCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent searchCountyFreqCompleted(Me, New searchCountyFreqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same argument rules as searchCountyFreq, with a state id in place of the county id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#searchStateFreq", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function searchStateFreq(ByVal stid As Integer, ByVal freq As Decimal, ByVal tone As String, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> searchFreqResult()
            ' Sends stid, freq, tone and authInfo in that order.
            Dim results() As Object = Me.Invoke("searchStateFreq", New Object() {stid, freq, tone, authInfo})
            ' Returns the same searchFreqResult type as the county search.
            Return CType(results(0),searchFreqResult())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub searchStateFreqAsync(ByVal stid As Integer, ByVal freq As Decimal, ByVal tone As String, ByVal authInfo As authInfo)
            Me.searchStateFreqAsync(stid, freq, tone, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through searchStateFreqCompleted.
        ''' </summary>
        Public Overloads Sub searchStateFreqAsync(ByVal stid As Integer, ByVal freq As Decimal, ByVal tone As String, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.searchStateFreqOperationCompleted Is Nothing) Then
                Me.searchStateFreqOperationCompleted = AddressOf Me.OnsearchStateFreqOperationCompleted
            End If
            ' The same four-element order as the blocking call.
            Me.InvokeAsync("searchStateFreq", New Object() {stid, freq, tone, authInfo}, Me.searchStateFreqOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for searchStateFreq.
        ''' </summary>
        Private Sub OnsearchStateFreqOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.searchStateFreqCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent searchStateFreqCompleted(Me, New searchStateFreqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same argument rules as searchCountyFreq, with a metro id in place of the county id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#searchMetroFreq", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function searchMetroFreq(ByVal mid As Integer, ByVal freq As Decimal, ByVal tone As String, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> searchFreqResult()
            ' Sends mid, freq, tone and authInfo in that order.
            Dim results() As Object = Me.Invoke("searchMetroFreq", New Object() {mid, freq, tone, authInfo})
            ' Returns the same searchFreqResult type as the other searches.
            Return CType(results(0),searchFreqResult())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub searchMetroFreqAsync(ByVal mid As Integer, ByVal freq As Decimal, ByVal tone As String, ByVal authInfo As authInfo)
            Me.searchMetroFreqAsync(mid, freq, tone, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through searchMetroFreqCompleted.
        ''' </summary>
        Public Overloads Sub searchMetroFreqAsync(ByVal mid As Integer, ByVal freq As Decimal, ByVal tone As String, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.searchMetroFreqOperationCompleted Is Nothing) Then
                Me.searchMetroFreqOperationCompleted = AddressOf Me.OnsearchMetroFreqOperationCompleted
            End If
            ' The same four-element order as the blocking call.
            Me.InvokeAsync("searchMetroFreq", New Object() {mid, freq, tone, authInfo}, Me.searchMetroFreqOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for searchMetroFreq.
        ''' </summary>
        Private Sub OnsearchMetroFreqOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.searchMetroFreqCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent searchMetroFreqCompleted(Me, New searchMetroFreqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Here tag is the Integer parameter, not the tag type; the same holds in
        ''' getAgencyFreqsByTag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getCountyFreqsByTag", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getCountyFreqsByTag(ByVal ctid As Integer, ByVal tag As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> freq()
            ' Three arguments: ctid, the Integer tag, and authInfo.
            Dim results() As Object = Me.Invoke("getCountyFreqsByTag", New Object() {ctid, tag, authInfo})
            ' Returns freq records, as getSubcatFreqs does.
            Return CType(results(0),freq())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getCountyFreqsByTagAsync(ByVal ctid As Integer, ByVal tag As Integer, ByVal authInfo As authInfo)
            Me.getCountyFreqsByTagAsync(ctid, tag, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getCountyFreqsByTagCompleted.
        ''' </summary>
        Public Overloads Sub getCountyFreqsByTagAsync(ByVal ctid As Integer, ByVal tag As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getCountyFreqsByTagOperationCompleted Is Nothing) Then
                Me.getCountyFreqsByTagOperationCompleted = AddressOf Me.OngetCountyFreqsByTagOperationCompleted
            End If
            ' The same three-element order as the blocking call.
            Me.InvokeAsync("getCountyFreqsByTag", New Object() {ctid, tag, authInfo}, Me.getCountyFreqsByTagOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getCountyFreqsByTag.
        ''' </summary>
        Private Sub OngetCountyFreqsByTagOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getCountyFreqsByTagCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getCountyFreqsByTagCompleted(Me, New getCountyFreqsByTagCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mirrors getCountyFreqsByTag with an agency id in place of the county id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getAgencyFreqsByTag", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getAgencyFreqsByTag(ByVal aid As Integer, ByVal tag As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> freq()
            ' Sends aid, tag and authInfo in that order.
            Dim results() As Object = Me.Invoke("getAgencyFreqsByTag", New Object() {aid, tag, authInfo})
            ' Returns freq records.
            Return CType(results(0),freq())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getAgencyFreqsByTagAsync(ByVal aid As Integer, ByVal tag As Integer, ByVal authInfo As authInfo)
            Me.getAgencyFreqsByTagAsync(aid, tag, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getAgencyFreqsByTagCompleted.
        ''' </summary>
        Public Overloads Sub getAgencyFreqsByTagAsync(ByVal aid As Integer, ByVal tag As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getAgencyFreqsByTagOperationCompleted Is Nothing) Then
                Me.getAgencyFreqsByTagOperationCompleted = AddressOf Me.OngetAgencyFreqsByTagOperationCompleted
            End If
            ' The same three-element order as the blocking call.
            Me.InvokeAsync("getAgencyFreqsByTag", New Object() {aid, tag, authInfo}, Me.getAgencyFreqsByTagOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getAgencyFreqsByTag.
        ''' </summary>
        Private Sub OngetAgencyFreqsByTagOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getAgencyFreqsByTagCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getAgencyFreqsByTagCompleted(Me, New getAgencyFreqsByTagCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a Metro array for one mid, while getMetroAreaInfo returns County records for the
        ''' same id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getMetroArea", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getMetroArea(ByVal mid As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> Metro()
            ' Sends mid and authInfo in that order.
            Dim results() As Object = Me.Invoke("getMetroArea", New Object() {mid, authInfo})
            ' The Metro array may be empty or Nothing.
            Return CType(results(0),Metro())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getMetroAreaAsync(ByVal mid As Integer, ByVal authInfo As authInfo)
            Me.getMetroAreaAsync(mid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getMetroAreaCompleted.
        ''' </summary>
        Public Overloads Sub getMetroAreaAsync(ByVal mid As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getMetroAreaOperationCompleted Is Nothing) Then
                Me.getMetroAreaOperationCompleted = AddressOf Me.OngetMetroAreaOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getMetroArea", New Object() {mid, authInfo}, Me.getMetroAreaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getMetroArea.
        ''' </summary>
        Private Sub OngetMetroAreaOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getMetroAreaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getMetroAreaCompleted(Me, New getMetroAreaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Despite its name, this returns County records for the metro id, not a Metro.
        ''' getMetroArea is the call that returns Metro.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getMetroAreaInfo", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getMetroAreaInfo(ByVal mid As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> County()
            ' Sends mid and authInfo in that order.
            Dim results() As Object = Me.Invoke("getMetroAreaInfo", New Object() {mid, authInfo})
            ' The cast is to County(), matching the declared return type rather than Metro.
            Return CType(results(0),County())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getMetroAreaInfoAsync(ByVal mid As Integer, ByVal authInfo As authInfo)
            Me.getMetroAreaInfoAsync(mid, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The County array arrives through getMetroAreaInfoCompleted.
        ''' </summary>
        Public Overloads Sub getMetroAreaInfoAsync(ByVal mid As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getMetroAreaInfoOperationCompleted Is Nothing) Then
                Me.getMetroAreaInfoOperationCompleted = AddressOf Me.OngetMetroAreaInfoOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getMetroAreaInfo", New Object() {mid, authInfo}, Me.getMetroAreaInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getMetroAreaInfo.
        ''' </summary>
        Private Sub OngetMetroAreaInfoOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getMetroAreaInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getMetroAreaInfoCompleted(Me, New getMetroAreaInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The ZIP code travels as an Integer, so leading zeros are not kept. For example, text
        ''' "02134" parsed to an Integer is sent as 2134.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getZipcodeInfo", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getZipcodeInfo(ByVal zipcode As Integer, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> ZipInfo
            ' zipcode is boxed as an Integer, so the value sent is the number, not any text it
            ' came from.
            Dim results() As Object = Me.Invoke("getZipcodeInfo", New Object() {zipcode, authInfo})
            ' Casts to one ZipInfo, which may be Nothing.
            Return CType(results(0),ZipInfo)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getZipcodeInfoAsync(ByVal zipcode As Integer, ByVal authInfo As authInfo)
            Me.getZipcodeInfoAsync(zipcode, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getZipcodeInfoCompleted.
        ''' </summary>
        Public Overloads Sub getZipcodeInfoAsync(ByVal zipcode As Integer, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getZipcodeInfoOperationCompleted Is Nothing) Then
                Me.getZipcodeInfoOperationCompleted = AddressOf Me.OngetZipcodeInfoOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("getZipcodeInfo", New Object() {zipcode, authInfo}, Me.getZipcodeInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getZipcodeInfo.
        ''' </summary>
        Private Sub OngetZipcodeInfoOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getZipcodeInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getZipcodeInfoCompleted(Me, New getZipcodeInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns one fccCallsignDetails object, not an array. It may be Nothing, so check it
        ''' before use.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#fccGetCallsign", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function fccGetCallsign(ByVal callsign As String, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> fccCallsignDetails
            ' callsign is sent as text, exactly as given. No trimming or case change happens here.
            Dim results() As Object = Me.Invoke("fccGetCallsign", New Object() {callsign, authInfo})
            ' The cast is to a single fccCallsignDetails object.
            Return CType(results(0),fccCallsignDetails)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fccGetCallsignAsync(ByVal callsign As String, ByVal authInfo As authInfo)
            Me.fccGetCallsignAsync(callsign, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through fccGetCallsignCompleted.
        ''' </summary>
        Public Overloads Sub fccGetCallsignAsync(ByVal callsign As String, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.fccGetCallsignOperationCompleted Is Nothing) Then
                Me.fccGetCallsignOperationCompleted = AddressOf Me.OnfccGetCallsignOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("fccGetCallsign", New Object() {callsign, authInfo}, Me.fccGetCallsignOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fccGetCallsign.
        ''' </summary>
        Private Sub OnfccGetCallsignOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.fccGetCallsignCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent fccGetCallsignCompleted(Me, New fccGetCallsignCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike fccGetCallsign, this returns an array for a single code.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#fccGetRadioServiceCode", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function fccGetRadioServiceCode(ByVal code As String, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> fccRadioServiceCode()
            ' code is sent as text, unchanged.
            Dim results() As Object = Me.Invoke("fccGetRadioServiceCode", New Object() {code, authInfo})
            ' Returns an array of fccRadioServiceCode, which may hold zero or several entries.
            Return CType(results(0),fccRadioServiceCode())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fccGetRadioServiceCodeAsync(ByVal code As String, ByVal authInfo As authInfo)
            Me.fccGetRadioServiceCodeAsync(code, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through fccGetRadioServiceCodeCompleted.
        ''' </summary>
        Public Overloads Sub fccGetRadioServiceCodeAsync(ByVal code As String, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.fccGetRadioServiceCodeOperationCompleted Is Nothing) Then
                Me.fccGetRadioServiceCodeOperationCompleted = AddressOf Me.OnfccGetRadioServiceCodeOperationCompleted
            End If
            ' The same argument order as the blocking call.
            Me.InvokeAsync("fccGetRadioServiceCode", New Object() {code, authInfo}, Me.fccGetRadioServiceCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fccGetRadioServiceCode.
        ''' </summary>
        Private Sub OnfccGetRadioServiceCodeOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.fccGetRadioServiceCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent fccGetRadioServiceCodeCompleted(Me, New fccGetRadioServiceCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' lat, lon and range are passed unchecked, and unit goes as the text supplied. No range or
        ''' unit validation happens on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#fccGetProxCallsigns", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function fccGetProxCallsigns(ByVal lat As Decimal, ByVal lon As Decimal, ByVal range As Decimal, ByVal unit As String, ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> proxCallsignResult()
            ' Five arguments in the order lat, lon, range, unit, authInfo. Swapping lat and lon in
            ' the array would go unnoticed here, because all three numbers are Decimals.
            Dim results() As Object = Me.Invoke("fccGetProxCallsigns", New Object() {lat, lon, range, unit, authInfo})
            ' Returns proxCallsignResult entries. An empty array is possible when nothing lies
            ' within range.
            Return CType(results(0),proxCallsignResult())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fccGetProxCallsignsAsync(ByVal lat As Decimal, ByVal lon As Decimal, ByVal range As Decimal, ByVal unit As String, ByVal authInfo As authInfo)
            Me.fccGetProxCallsignsAsync(lat, lon, range, unit, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Decimals are boxed when the array is built, so the background call sends the values
        ''' as they were at this call.
        ''' </summary>
        Public Overloads Sub fccGetProxCallsignsAsync(ByVal lat As Decimal, ByVal lon As Decimal, ByVal range As Decimal, ByVal unit As String, ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.fccGetProxCallsignsOperationCompleted Is Nothing) Then
                Me.fccGetProxCallsignsOperationCompleted = AddressOf Me.OnfccGetProxCallsignsOperationCompleted
            End If
            ' The same five-element order as the blocking call.
            Me.InvokeAsync("fccGetProxCallsigns", New Object() {lat, lon, range, unit, authInfo}, Me.fccGetProxCallsignsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fccGetProxCallsigns.
        ''' </summary>
        Private Sub OnfccGetProxCallsignsOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.fccGetProxCallsignsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent fccGetProxCallsignsCompleted(Me, New fccGetProxCallsignsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only authInfo; the reply describes the account that authInfo identifies.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getUserData", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getUserData(ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> UserInfo
            ' The argument array has a single element, authInfo.
            Dim results() As Object = Me.Invoke("getUserData", New Object() {authInfo})
            ' Casts to one UserInfo, which may be Nothing.
            Return CType(results(0),UserInfo)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getUserDataAsync(ByVal authInfo As authInfo)
            Me.getUserDataAsync(authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getUserDataCompleted.
        ''' </summary>
        Public Overloads Sub getUserDataAsync(ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getUserDataOperationCompleted Is Nothing) Then
                Me.getUserDataOperationCompleted = AddressOf Me.OngetUserDataOperationCompleted
            End If
            ' A one-element array that must match the single parameter of getUserData.
            Me.InvokeAsync("getUserData", New Object() {authInfo}, Me.getUserDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getUserData.
        ''' </summary>
        Private Sub OngetUserDataOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getUserDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getUserDataCompleted(Me, New getUserDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only authInfo and returns an array, which may be empty or Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://api.radioreference.com/soap2#getUserFeedBroadcasts", RequestNamespace:="http://api.radioreference.com/soap2", ResponseNamespace:="http://api.radioreference.com/soap2")>  _
        Public Function getUserFeedBroadcasts(ByVal authInfo As authInfo) As <System.Xml.Serialization.SoapElementAttribute("return")> userFeedBroadcast()
            ' The argument array has a single element, authInfo.
            Dim results() As Object = Me.Invoke("getUserFeedBroadcasts", New Object() {authInfo})
            ' Casts to a userFeedBroadcast array.
            Return CType(results(0),userFeedBroadcast())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getUserFeedBroadcastsAsync(ByVal authInfo As authInfo)
            Me.getUserFeedBroadcastsAsync(authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The result arrives through getUserFeedBroadcastsCompleted.
        ''' </summary>
        Public Overloads Sub getUserFeedBroadcastsAsync(ByVal authInfo As authInfo, ByVal userState As Object)
            ' Lazy creation of the completion delegate.
            If (Me.getUserFeedBroadcastsOperationCompleted Is Nothing) Then
                Me.getUserFeedBroadcastsOperationCompleted = AddressOf Me.OngetUserFeedBroadcastsOperationCompleted
            End If
            ' A one-element array, as in the blocking call.
            Me.InvokeAsync("getUserFeedBroadcasts", New Object() {authInfo}, Me.getUserFeedBroadcastsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getUserFeedBroadcasts.
        ''' </summary>
        Private Sub OngetUserFeedBroadcastsOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached.
            If (Not (Me.getUserFeedBroadcastsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on unchanged.
                RaiseEvent getUserFeedBroadcastsCompleted(Me, New getUserFeedBroadcastsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class. It cancels the pending call that was started with this same
        ''' userState object; calls started through the short overloads were given Nothing.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' A single CancelAsync serves every operation, because the pending call is found by
            ' userState alone, not by operation name. Give each concurrent call its own userState
            ' object to cancel it on its own.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a service on this machine. The answer controls whether
        ''' the process's default credentials are switched on or off automatically.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the String.Empty instance itself, returns False before the Uri parse is
            ' reached.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A missing URL counts as not local. In the constructor this path sets the
                ' explicit-set flag to True, so later Url changes never touch credentials.
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException. Such
            ' a value makes the constructor or the Url setter throw rather than return False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' True leads the constructor to switch default credentials on. It also lets the
                ' Url setter switch them off later if it moves to a non-local URL.
                Return true
            End If
            ' Any other absolute URL, local or not by address, falls through to False.
            Return false
        End Function
    End Class
    
End Namespace

Namespace FreeSCAN
    
    ''' <summary>
    ''' The encoded SOAP client of the service. Url comes from the setting FreeSCAN/Settings/RRServiceUrl;
    ''' every method sends the login as authInfo, and a refused login comes back as a SoapException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RRWsdlBinding", [Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class RRWsdlCD
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of the eleven SendOrPostCallback fields caches the delegate that one ...Async
        ''' method passes to InvokeAsync. Every field starts as Nothing and is filled on the first
        ''' asynchronous call of its operation, so all later calls on the same client instance reuse
        ''' that one delegate instead of allocating a new one.
        ''' </summary>
        Private getStatesByListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with getCountiesByListAsync and OngetCountiesByListOperationCompleted; field,
        ''' starter and handler have to name the same operation, or a completion would be reported
        ''' through the wrong event.
        ''' </summary>
        Private getCountiesByListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getCountyInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSubcatFreqsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled by getTrsBySysidAsync; because the field belongs to the instance, the same
        ''' callback serves every overlapping getTrsBySysid call, and only the userState of each
        ''' completion tells those calls apart.
        ''' </summary>
        Private getTrsBySysidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getTrsDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getTrsSitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getTrsTalkgroupCatsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getTrsTalkgroupsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getTagOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The last cached callback; getUserData has no such field because it has no asynchronous
        ''' form.
        ''' </summary>
        Private getModeOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            ' MyBase.New has to be the first statement of a Visual Basic constructor; Url is a
            ' property kept by the base protocol class and is set only after it exists.
            MyBase.New
            ' Interaction.GetSetting reads the value from the current user's Visual Basic
            ' program-settings area in the registry (application FreeSCAN, section Settings, key
            ' RRServiceUrl) and returns the fourth argument when that key does not exist. The read
            ' happens once per instance, so a changed setting reaches only clients created after
            ' the change, while an existing client keeps its Url until it is assigned again.
            Me.Url = Interaction.GetSetting("FreeSCAN", "Settings", "RRServiceUrl", "http://127.0.0.1:9000/soap2")
        End Sub
        
        ''' <summary>
        ''' Each Completed event is raised only by its matching On...OperationCompleted method,
        ''' never by the synchronous functions. The handler list is read when the completion
        ''' arrives, so a handler attached after an Async call started but before it finished is
        ''' still invoked.
        ''' </summary>
        Public Event getStatesByListCompleted As getStatesByListCompletedEventHandlerCD
        
        Public Event getCountiesByListCompleted As getCountiesByListCompletedEventHandlerCD
        
        ''' <summary>
        ''' This event's delegate takes getCountyInfoCompletedEventArgs, a class without the CD
        ''' suffix, and the same holds for getSubcatFreqsCompleted and getTrsTalkgroupsCompleted;
        ''' the delegate type decides which arguments class the raising method has to build.
        ''' </summary>
        Public Event getCountyInfoCompleted As getCountyInfoCompletedEventHandlerCD
        
        Public Event getSubcatFreqsCompleted As getSubcatFreqsCompletedEventHandlerCD
        
        ''' <summary>
        ''' Handlers receive getTrsBySysidCompletedEventArgsCD, whose Result is an array of
        ''' TrsListDef.
        ''' </summary>
        Public Event getTrsBySysidCompleted As getTrsBySysidCompletedEventHandlerCD
        
        Public Event getTrsDetailsCompleted As getTrsDetailsCompletedEventHandlerCD
        
        Public Event getTrsSitesCompleted As getTrsSitesCompletedEventHandlerCD
        
        Public Event getTrsTalkgroupCatsCompleted As getTrsTalkgroupCatsCompletedEventHandlerCD
        
        Public Event getTrsTalkgroupsCompleted As getTrsTalkgroupsCompletedEventHandlerCD
        
        Public Event getTagCompleted As getTagCompletedEventHandlerCD
        
        Public Event getModeCompleted As getModeCompletedEventHandlerCD
        
        ''' <summary>
        ''' SoapRpcMethodAttribute makes this an RPC-style call: its first argument becomes the
        ''' SOAPAction value, and RequestNamespace and ResponseNamespace qualify the wrapper
        ''' elements of request and response. SoapElementAttribute on the return type names the
        ''' returned element "return". Unlike the other operations here, getUserData has no Async
        ''' overloads, callback field or event, so it can only be called synchronously.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getUserData", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getUserData(ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> UserInfoCD
            ' Invoke finds this method's serialization metadata by the name string, which must
            ' stay identical to the function's name, and writes the array's items in the order of
            ' the declared parameters. It blocks the calling thread until the response is read,
            ' and throws instead of returning when the call fails.
            Dim results() As Object = Me.Invoke("getUserData", New Object() {authInfo})
            ' Slot 0 holds the return value. CType is a reference cast, so an object of another
            ' type throws InvalidCastException and a Nothing return comes back as Nothing.
            Return CType(results(0),UserInfoCD)
        End Function
        
        ''' <summary>
        ''' The request is an array of stid wrappers rather than an Integer array, so each state id
        ''' is sent as a structure holding one element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getStatesByList", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getStatesByList(ByVal request() As stid, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> StateCD()
            ' request and authInfo travel as two positional arguments; the whole array counts as
            ' one argument, not one argument per state.
            Dim results() As Object = Me.Invoke("getStatesByList", New Object() {request, authInfo})
            ' CType passes Nothing straight through, so callers should allow for Nothing as well
            ' as for an empty array.
            Return CType(results(0),StateCD())
        End Function
        
        ''' <summary>
        ''' The two-argument overload forwards Nothing as userState, so every call started through
        ''' it reports Nothing in UserState and a handler cannot tell overlapping calls of this kind
        ''' apart.
        ''' </summary>
        Public Overloads Sub getStatesByListAsync(ByVal request() As stid, ByVal authInfo As authInfoCD)
            Me.getStatesByListAsync(request, authInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Use this overload when several getStatesByList calls may be in flight, giving each a
        ''' distinct userState object; it comes back unchanged as UserState on the completed event.
        ''' </summary>
        Public Overloads Sub getStatesByListAsync(ByVal request() As stid, ByVal authInfo As authInfoCD, ByVal userState As Object)
            ' The callback is created only on first use, so a client that never calls the
            ' asynchronous form never allocates it.
            If (Me.getStatesByListOperationCompleted Is Nothing) Then
                ' AddressOf Me binds the private handler to this instance, so the completion is
                ' raised from the same client whose event handlers were attached.
                Me.getStatesByListOperationCompleted = AddressOf Me.OngetStatesByListOperationCompleted
            End If
            ' InvokeAsync returns without waiting; when the call ends, the base class calls the
            ' cached callback with an InvokeCompletedEventArgs that carries Results, Error,
            ' Cancelled and the userState passed here.
            Me.InvokeAsync("getStatesByList", New Object() {request, authInfo}, Me.getStatesByListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' SendOrPostCallback takes a single Object, so the completion data arrives untyped and has
        ''' to be cast back before use.
        ''' </summary>
        Private Sub OngetStatesByListOperationCompleted(ByVal arg As Object)
            ' getStatesByListCompletedEvent is the hidden delegate field Visual Basic declares for
            ' the getStatesByListCompleted event. When no handler is attached, the method returns
            ' at once and the outcome, including any Error, is discarded without notice.
            If (Not (Me.getStatesByListCompletedEvent) Is Nothing) Then
                ' The cast exposes Results, Error, Cancelled and UserState, which are passed on
                ' into the typed arguments below.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' RaiseEvent calls the attached handlers one after another on the thread that runs
                ' this callback; a handler that reads Result after a failed or cancelled call gets
                ' an exception rather than data.
                RaiseEvent getStatesByListCompleted(Me, New getStatesByListCompletedEventArgsCD(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes an array of ctidCD wrappers, in the same shape as getStatesByList takes stid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getCountiesByList", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getCountiesByList(ByVal request() As ctidCD, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> CountyCD()
            ' Same order rule as every Invoke in this class: request first, authInfo second,
            ' matching the declared parameters.
            Dim results() As Object = Me.Invoke("getCountiesByList", New Object() {request, authInfo})
            Return CType(results(0),CountyCD())
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState, with the same consequence as in getStatesByListAsync.
        ''' </summary>
        Public Overloads Sub getCountiesByListAsync(ByVal request() As ctidCD, ByVal authInfo As authInfoCD)
            Me.getCountiesByListAsync(request, authInfo, Nothing)
        End Sub
        
        Public Overloads Sub getCountiesByListAsync(ByVal request() As ctidCD, ByVal authInfo As authInfoCD, ByVal userState As Object)
            If (Me.getCountiesByListOperationCompleted Is Nothing) Then
                Me.getCountiesByListOperationCompleted = AddressOf Me.OngetCountiesByListOperationCompleted
            End If
            ' Passing the cached callback, rather than a fresh AddressOf on each call, keeps one
            ' delegate per operation for the life of the client.
            Me.InvokeAsync("getCountiesByList", New Object() {request, authInfo}, Me.getCountiesByListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCountiesByListOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the county list fetched by the call is dropped.
            If (Not (Me.getCountiesByListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds getCountiesByListCompletedEventArgsCD, whose Result is CountyCD(), from
                ' the raw results of the call.
                RaiseEvent getCountiesByListCompleted(Me, New getCountiesByListCompletedEventArgsCD(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ctid is a plain Integer, which cannot be Nothing, so there is no way to leave it out; an
        ''' unset variable sends 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getCountyInfo", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getCountyInfo(ByVal ctid As Integer, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> CountyInfoCD
            ' The Integer is boxed into the Object array and written back out as an integer value
            ' by the serializer.
            Dim results() As Object = Me.Invoke("getCountyInfo", New Object() {ctid, authInfo})
            Return CType(results(0),CountyInfoCD)
        End Function
        
        Public Overloads Sub getCountyInfoAsync(ByVal ctid As Integer, ByVal authInfo As authInfoCD)
            Me.getCountyInfoAsync(ctid, authInfo, Nothing)
        End Sub
        
        Public Overloads Sub getCountyInfoAsync(ByVal ctid As Integer, ByVal authInfo As authInfoCD, ByVal userState As Object)
            If (Me.getCountyInfoOperationCompleted Is Nothing) Then
                Me.getCountyInfoOperationCompleted = AddressOf Me.OngetCountyInfoOperationCompleted
            End If
            Me.InvokeAsync("getCountyInfo", New Object() {ctid, authInfo}, Me.getCountyInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OngetCountyInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getCountyInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raise builds getCountyInfoCompletedEventArgs, not a CD-suffixed class,
                ' because the event's delegate demands that type; changing one without the other
                ' fails to compile.
                RaiseEvent getCountyInfoCompleted(Me, New getCountyInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getSubcatFreqs returns freqCD(), and its asynchronous form reports through
        ''' getSubcatFreqsCompletedEventArgs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getSubcatFreqs", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getSubcatFreqs(ByVal scid As Integer, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> freqCD()
            Dim results() As Object = Me.Invoke("getSubcatFreqs", New Object() {scid, authInfo})
            Return CType(results(0),freqCD())
        End Function
        
        Public Overloads Sub getSubcatFreqsAsync(ByVal scid As Integer, ByVal authInfo As authInfoCD)
            Me.getSubcatFreqsAsync(scid, authInfo, Nothing)
        End Sub
        
        Public Overloads Sub getSubcatFreqsAsync(ByVal scid As Integer, ByVal authInfo As authInfoCD, ByVal userState As Object)
            If (Me.getSubcatFreqsOperationCompleted Is Nothing) Then
                Me.getSubcatFreqsOperationCompleted = AddressOf Me.OngetSubcatFreqsOperationCompleted
            End If
            ' The operation name is passed as a string, so a misspelling here is not caught at
            ' compile time and only shows up when the call runs.
            Me.InvokeAsync("getSubcatFreqs", New Object() {scid, authInfo}, Me.getSubcatFreqsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetSubcatFreqsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getSubcatFreqsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' getSubcatFreqsCompletedEventArgs again lacks the CD suffix, matching the
                ' delegate of getSubcatFreqsCompleted.
                RaiseEvent getSubcatFreqsCompleted(Me, New getSubcatFreqsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' sysid is passed as a String, so it is sent exactly as the caller wrote it; nothing here
        ''' trims, pads or changes its case. The result is an array, so one sysid can yield zero,
        ''' one or several TrsListDef entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getTrsBySysid", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getTrsBySysid(ByVal sysid As String, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> TrsListDef()
            Dim results() As Object = Me.Invoke("getTrsBySysid", New Object() {sysid, authInfo})
            Return CType(results(0),TrsListDef())
        End Function
        
        Public Overloads Sub getTrsBySysidAsync(ByVal sysid As String, ByVal authInfo As authInfoCD)
            Me.getTrsBySysidAsync(sysid, authInfo, Nothing)
        End Sub
        
        Public Overloads Sub getTrsBySysidAsync(ByVal sysid As String, ByVal authInfo As authInfoCD, ByVal userState As Object)
            If (Me.getTrsBySysidOperationCompleted Is Nothing) Then
                Me.getTrsBySysidOperationCompleted = AddressOf Me.OngetTrsBySysidOperationCompleted
            End If
            Me.InvokeAsync("getTrsBySysid", New Object() {sysid, authInfo}, Me.getTrsBySysidOperationCompleted, userState)
        End Sub
        
        Private Sub OngetTrsBySysidOperationCompleted(ByVal arg As Object)
            If (Not (Me.getTrsBySysidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get Result as TrsListDef() through getTrsBySysidCompletedEventArgsCD.
                RaiseEvent getTrsBySysidCompleted(Me, New getTrsBySysidCompletedEventArgsCD(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getTrsDetails returns one TrsCD for a system id, while getTrsSites and
        ''' getTrsTalkgroupCats return arrays for the same kind of Integer sid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getTrsDetails", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getTrsDetails(ByVal sid As Integer, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> TrsCD
            Dim results() As Object = Me.Invoke("getTrsDetails", New Object() {sid, authInfo})
            Return CType(results(0),TrsCD)
        End Function
        
        Public Overloads Sub getTrsDetailsAsync(ByVal sid As Integer, ByVal authInfo As authInfoCD)
            Me.getTrsDetailsAsync(sid, authInfo, Nothing)
        End Sub
        
        Public Overloads Sub getTrsDetailsAsync(ByVal sid As Integer, ByVal authInfo As authInfoCD, ByVal userState As Object)
            If (Me.getTrsDetailsOperationCompleted Is Nothing) Then
                Me.getTrsDetailsOperationCompleted = AddressOf Me.OngetTrsDetailsOperationCompleted
            End If
            Me.InvokeAsync("getTrsDetails", New Object() {sid, authInfo}, Me.getTrsDetailsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetTrsDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getTrsDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds getTrsDetailsCompletedEventArgsCD for the single TrsCD result.
                RaiseEvent getTrsDetailsCompleted(Me, New getTrsDetailsCompletedEventArgsCD(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getTrsSites returns TrsSite(), and each site carries its own siteFreqs array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getTrsSites", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getTrsSites(ByVal sid As Integer, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> TrsSite()
            Dim results() As Object = Me.Invoke("getTrsSites", New Object() {sid, authInfo})
            ' The cast checks only the outer array type; a TrsSite inside it can still hold
            ' Nothing in siteFreqs.
            Return CType(results(0),TrsSite())
        End Function
        
        Public Overloads Sub getTrsSitesAsync(ByVal sid As Integer, ByVal authInfo As authInfoCD)
            Me.getTrsSitesAsync(sid, authInfo, Nothing)
        End Sub
        
        Public Overloads Sub getTrsSitesAsync(ByVal sid As Integer, ByVal authInfo As authInfoCD, ByVal userState As Object)
            If (Me.getTrsSitesOperationCompleted Is Nothing) Then
                Me.getTrsSitesOperationCompleted = AddressOf Me.OngetTrsSitesOperationCompleted
            End If
            Me.InvokeAsync("getTrsSites", New Object() {sid, authInfo}, Me.getTrsSitesOperationCompleted, userState)
        End Sub
        
        Private Sub OngetTrsSitesOperationCompleted(ByVal arg As Object)
            If (Not (Me.getTrsSitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read TrsSite() from getTrsSitesCompletedEventArgsCD after checking
                ' Error and Cancelled.
                RaiseEvent getTrsSitesCompleted(Me, New getTrsSitesCompletedEventArgsCD(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getTrsTalkgroupCats takes only the system id and returns TalkgroupCatCD().
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getTrsTalkgroupCats", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getTrsTalkgroupCats(ByVal sid As Integer, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> TalkgroupCatCD()
            Dim results() As Object = Me.Invoke("getTrsTalkgroupCats", New Object() {sid, authInfo})
            Return CType(results(0),TalkgroupCatCD())
        End Function
        
        Public Overloads Sub getTrsTalkgroupCatsAsync(ByVal sid As Integer, ByVal authInfo As authInfoCD)
            Me.getTrsTalkgroupCatsAsync(sid, authInfo, Nothing)
        End Sub
        
        Public Overloads Sub getTrsTalkgroupCatsAsync(ByVal sid As Integer, ByVal authInfo As authInfoCD, ByVal userState As Object)
            If (Me.getTrsTalkgroupCatsOperationCompleted Is Nothing) Then
                Me.getTrsTalkgroupCatsOperationCompleted = AddressOf Me.OngetTrsTalkgroupCatsOperationCompleted
            End If
            Me.InvokeAsync("getTrsTalkgroupCats", New Object() {sid, authInfo}, Me.getTrsTalkgroupCatsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetTrsTalkgroupCatsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getTrsTalkgroupCatsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds getTrsTalkgroupCatsCompletedEventArgsCD for this operation's event.
                RaiseEvent getTrsTalkgroupCatsCompleted(Me, New getTrsTalkgroupCatsCompletedEventArgsCD(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getTrsTalkgroups takes four Integer arguments in a fixed order: sid, tgCid, tgTag,
        ''' tgDec. Because all four share one type, the compiler cannot catch two of them swapped at
        ''' a call site.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getTrsTalkgroups", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getTrsTalkgroups(ByVal sid As Integer, ByVal tgCid As Integer, ByVal tgTag As Integer, ByVal tgDec As Integer, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> TalkgroupCD()
            ' Example: getTrsTalkgroups(10, 2, 3, 0, auth) builds {10, 2, 3, 0, auth}, and Invoke
            ' pairs items with parameters by position, so writing {sid, tgCid, tgDec, tgTag,
            ' authInfo} here would send 0 as tgTag and 3 as tgDec without any error.
            Dim results() As Object = Me.Invoke("getTrsTalkgroups", New Object() {sid, tgCid, tgTag, tgDec, authInfo})
            Return CType(results(0),TalkgroupCD())
        End Function
        
        Public Overloads Sub getTrsTalkgroupsAsync(ByVal sid As Integer, ByVal tgCid As Integer, ByVal tgTag As Integer, ByVal tgDec As Integer, ByVal authInfo As authInfoCD)
            ' Forwards all five arguments plus Nothing; the order must match the six-parameter
            ' overload exactly.
            Me.getTrsTalkgroupsAsync(sid, tgCid, tgTag, tgDec, authInfo, Nothing)
        End Sub
        
        Public Overloads Sub getTrsTalkgroupsAsync(ByVal sid As Integer, ByVal tgCid As Integer, ByVal tgTag As Integer, ByVal tgDec As Integer, ByVal authInfo As authInfoCD, ByVal userState As Object)
            If (Me.getTrsTalkgroupsOperationCompleted Is Nothing) Then
                Me.getTrsTalkgroupsOperationCompleted = AddressOf Me.OngetTrsTalkgroupsOperationCompleted
            End If
            ' The same five-item order as in the synchronous call must be kept here; the two
            ' arrays are built separately and can drift apart.
            Me.InvokeAsync("getTrsTalkgroups", New Object() {sid, tgCid, tgTag, tgDec, authInfo}, Me.getTrsTalkgroupsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetTrsTalkgroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getTrsTalkgroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds getTrsTalkgroupsCompletedEventArgs, the third class without the CD
                ' suffix, as its delegate requires.
                RaiseEvent getTrsTalkgroupsCompleted(Me, New getTrsTalkgroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getTag sends a single Integer id and gets back an array of tag objects, each with tagId
        ''' and tagDescr.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getTag", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getTag(ByVal id As Integer, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> tag()
            Dim results() As Object = Me.Invoke("getTag", New Object() {id, authInfo})
            Return CType(results(0),tag())
        End Function
        
        Public Overloads Sub getTagAsync(ByVal id As Integer, ByVal authInfo As authInfoCD)
            Me.getTagAsync(id, authInfo, Nothing)
        End Sub
        
        Public Overloads Sub getTagAsync(ByVal id As Integer, ByVal authInfo As authInfoCD, ByVal userState As Object)
            If (Me.getTagOperationCompleted Is Nothing) Then
                Me.getTagOperationCompleted = AddressOf Me.OngetTagOperationCompleted
            End If
            Me.InvokeAsync("getTag", New Object() {id, authInfo}, Me.getTagOperationCompleted, userState)
        End Sub
        
        Private Sub OngetTagOperationCompleted(ByVal arg As Object)
            If (Not (Me.getTagCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the tag array as Result of getTagCompletedEventArgsCD.
                RaiseEvent getTagCompleted(Me, New getTagCompletedEventArgsCD(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getMode follows the same shape as getTag: one Integer id in, an array of mode objects
        ''' out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://127.0.0.1:9000/soap2#getMode", RequestNamespace:="http://127.0.0.1:9000/soap2", ResponseNamespace:="http://127.0.0.1:9000/soap2")>  _
        Public Function getMode(ByVal id As Integer, ByVal authInfo As authInfoCD) As <System.Xml.Serialization.SoapElementAttribute("return")> mode()
            Dim results() As Object = Me.Invoke("getMode", New Object() {id, authInfo})
            Return CType(results(0),mode())
        End Function
        
        Public Overloads Sub getModeAsync(ByVal id As Integer, ByVal authInfo As authInfoCD)
            Me.getModeAsync(id, authInfo, Nothing)
        End Sub
        
        Public Overloads Sub getModeAsync(ByVal id As Integer, ByVal authInfo As authInfoCD, ByVal userState As Object)
            If (Me.getModeOperationCompleted Is Nothing) Then
                Me.getModeOperationCompleted = AddressOf Me.OngetModeOperationCompleted
            End If
            ' Overlapping getMode calls share the one cached callback; only userState separates
            ' their completions.
            Me.InvokeAsync("getMode", New Object() {id, authInfo}, Me.getModeOperationCompleted, userState)
        End Sub
        
        Private Sub OngetModeOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the mode list is discarded.
            If (Not (Me.getModeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Every operation here follows the same cast-then-raise order; the cast has to
                ' come first because the typed arguments are built from its pieces.
                RaiseEvent getModeCompleted(Me, New getModeCompletedEventArgsCD(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
    ''' <summary>
    ''' Wraps one state id so that a list of them can be sent as an array of structures, like ctidCD.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class stid
        
        ''' <summary>
        ''' An Integer cannot be Nothing, so a stid that was never set sends 0.
        ''' </summary>
        Private stid1Field As Integer
        
        ''' <summary>
        ''' SoapElementAttribute("stid") puts this property on the wire as an element named stid, so
        ''' the property name stid1 can change without affecting the message, while changing the
        ''' attribute argument does change it.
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
    ''' A tag (service category) id and its description.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class tag
        
        ''' <summary>
        ''' Without SoapElementAttribute, the properties of tag serialize under their own names, so
        ''' renaming tagId or tagDescr changes the element names expected in the response.
        ''' </summary>
        Private tagIdField As Integer
        
        ''' <summary>
        ''' tagDescr stays Nothing when the response carries no description, so callers should not
        ''' assume a string.
        ''' </summary>
        Private tagDescrField As String
        
        Public Property tagId() As Integer
            Get
                Return Me.tagIdField
            End Get
            Set
                Me.tagIdField = value
            End Set
        End Property
        
        Public Property tagDescr() As String
            Get
                Return Me.tagDescrField
            End Get
            Set
                Me.tagDescrField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A mode id and its name.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class mode
        
        ''' <summary>
        ''' modeId reads 0 if the response omits it.
        ''' </summary>
        Private modeIdField As Integer
        
        Private modeNameField As String
        
        ''' <summary>
        ''' The property name is the element name on the wire; keep it in step with the service.
        ''' </summary>
        Public Property modeId() As Integer
            Get
                Return Me.modeIdField
            End Get
            Set
                Me.modeIdField = value
            End Set
        End Property
        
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
    ''' The short form of an agency in a county's agencyList.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class Agency
        
        ''' <summary>
        ''' aid and aName are plain stored values with no checks; the Integer aid reads 0 when it
        ''' was never set.
        ''' </summary>
        Private aidField As Integer
        
        Private aNameField As String
        
        Public Property aid() As Integer
            Get
                Return Me.aidField
            End Get
            Set
                Me.aidField = value
            End Set
        End Property
        
        Public Property aName() As String
            Get
                Return Me.aNameField
            End Get
            Set
                Me.aNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The short form of a trunked system: its id and name.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class TrsListDef
        
        ''' <summary>
        ''' sidField is an Integer, so an unset value reads 0 and cannot be told apart from an
        ''' explicit 0.
        ''' </summary>
        Private sidField As Integer
        
        Private sNameField As String
        
        ''' <summary>
        ''' Renaming sid or sName changes the element names, since no SoapElementAttribute overrides
        ''' them.
        ''' </summary>
        Public Property sid() As Integer
            Get
                Return Me.sidField
            End Get
            Set
                Me.sidField = value
            End Set
        End Property
        
        Public Property sName() As String
            Get
                Return Me.sNameField
            End Get
            Set
                Me.sNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One system id of a trunked system, as hex text.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class trsSysidDef
        
        ''' <summary>
        ''' sysidField is a String, so leading zeros and letter case survive exactly as the service
        ''' sent them; converting it to a number is left to the caller.
        ''' </summary>
        Private sysidField As String
        
        Public Property sysid() As String
            Get
                Return Me.sysidField
            End Get
            Set
                Me.sysidField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One bandplan row: base frequency, spacing and first channel offset.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class trsBandplanDef
        
        ''' <summary>
        ''' Decimal is a base-10 type, so values such as 0.0125 keep their digits exactly instead of
        ''' picking up the binary rounding a Double would.
        ''' </summary>
        Private baseField As Decimal
        
        Private spacingField As Decimal
        
        Private offsetField As Integer
        
        Public Property base() As Decimal
            Get
                Return Me.baseField
            End Get
            Set
                Me.baseField = value
            End Set
        End Property
        
        ''' <summary>
        ''' spacing is Decimal as well, so arithmetic that combines base and spacing stays exact
        ''' unless a caller converts to a floating type.
        ''' </summary>
        Public Property spacing() As Decimal
            Get
                Return Me.spacingField
            End Get
            Set
                Me.spacingField = value
            End Set
        End Property
        
        ''' <summary>
        ''' offset is an Integer, unlike base and spacing, and reads 0 when absent.
        ''' </summary>
        Public Property offset() As Integer
            Get
                Return Me.offsetField
            End Get
            Set
                Me.offsetField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The Motorola fleet map: the size code of each of the eight blocks.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class TrsFleetmap
        
        ''' <summary>
        ''' Eight separate String fields, b0 to b7, stand in for an array: each block is its own
        ''' element, so code that walks all blocks has to name each property in turn.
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
        ''' Each value is kept as text exactly as received; nothing here checks or parses it.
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
    ''' A site of a trunked system with its frequencies. siteFreqs may be Nothing.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://127.0.0.1:9000/soap2")>  _
    Public Class TrsSite
        
        ''' <summary>
        ''' siteId is an Integer while siteNumber is kept as a String, so a site number with leading
        ''' zeros or letters survives unchanged.
        ''' </summary>
        Private siteIdField As Integer
        
        Private siteNumberField As String
        
        Private siteDescrField As String
        
        ''' <summary>
        ''' lat, lon and range are Decimal; when unset each reads 0, which is also a valid
        ''' coordinate, so 0 cannot mark a missing position.
        ''' </summary>
        Private latField As Decimal
        
        Private lonField As Decimal
        
        Private rangeField As Decimal
        
        ''' <summary>
        ''' The array field holds whatever reference is assigned to it.
        ''' </summary>
        Private siteFreqsField() As TrsSiteFreqCD
        
        Public Property siteId() As Integer
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
            End Set
        End Property
        
        Public Property siteNumber() As String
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
        ''' The setter stores the caller's array itself, so later changes to that array show through
        ''' this property, and changes made through the property reach the caller's array.
        ''' </summary>
        Public Property siteFreqs() As TrsSiteFreqCD()
            Get
                Return Me.siteFreqsField
            End Get
            Set
                Me.siteFreqsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The completion arguments that the delegates at the end of RRCDService.vb name, in the pattern of
    ''' getTrsSitesCompletedEventArgsCD: reading Result after a failure or cancellation throws.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAgencyInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw results array of the call; only slot 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result is a single AgencyInfoCD rather than an array.
        ''' </summary>
        Public ReadOnly Property Result() As AgencyInfoCD
            Get
                ' Throws for a failed or cancelled call before results is indexed.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AgencyInfoCD)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern; Result is one CountryCD, while getCountryListCompletedEventArgs below returns
    ''' CountryCD().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCountryInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CountryCD
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CountryCD)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The array form of the country result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCountryListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CountryCD()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CountryCD())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Built by OngetCountyInfoOperationCompleted; Result is one CountyInfoCD.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCountyInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CountyInfoCD
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CountyInfoCD)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result is one StateCD, unlike getStatesByListCompletedEventArgsCD, which returns StateCD().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStateInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StateCD
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StateCD)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Built for getSubcatFreqsCompleted; Result is freqCD().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSubcatFreqsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As freqCD()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),freqCD())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result here is typed Object and not cast, so the handler must check and convert the runtime
    ''' type itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsFlavorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is returned as deserialized, so whatever type the SOAP reader produced
                ' reaches the caller unchanged.
                Return Me.results(0)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Built for getTrsTalkgroupsCompleted; Result is TalkgroupCD().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsTalkgroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TalkgroupCD()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),TalkgroupCD())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Like getTrsFlavorCompletedEventArgs, Result is an untyped Object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result without checking Error first still throws, because
                ' RaiseExceptionIfNecessary runs before slot 0 is touched.
                Return Me.results(0)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result is trsVoiceDefCD().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsVoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As trsVoiceDefCD()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),trsVoiceDefCD())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The three search classes all return searchFreqResultCD(), but they are distinct types, so a
    ''' handler written for one search event cannot be attached to another without changing its
    ''' parameter type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class searchCountyFreqCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As searchFreqResultCD()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),searchFreqResultCD())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same Result type as the county search, under its own arguments class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class searchMetroFreqCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As searchFreqResultCD()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),searchFreqResultCD())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same Result type once more, for the state search.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class searchStateFreqCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As searchFreqResultCD()
            Get
                Me.RaiseExceptionIfNecessary
                ' CType passes a Nothing slot through, so a handler has to test Result for Nothing
                ' before reading its Length.
                Return CType(Me.results(0),searchFreqResultCD())
            End Get
        End Property
    End Class
    
End Namespace

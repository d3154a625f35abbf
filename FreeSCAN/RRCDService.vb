' Wraps the replies of asynchronous web service calls and declares the handler types that receive
' them. Each completion args class takes four things in its constructor: the raw reply array, the
' error, the cancel flag and the caller's token. It exposes only the first reply element, cast to
' one typed array, through Result. RRCDService derives from RRWsdlCD and hands request creation
' and response retrieval straight back to the base. The delegates at the end set the signature a
' completion handler must match; some take the CD args classes declared here, others take args
' types without that suffix.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace FreeSCAN
    
    ''' <summary>
    ''' Completion args for getTrsBySysid. Reading Result on a failed or cancelled call throws
    ''' instead of returning data, so handlers should check Error and Cancelled before touching
    ''' Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsBySysidCompletedEventArgsCD
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply objects exactly as passed in, and only the element at index 0 is ever
        ''' read. The array reference is stored, not copied, so later changes to the caller's array
        ''' show through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code inside this assembly can build one. The base constructor
        ''' records exception, cancelled and userState, which then surface as the Error, Cancelled
        ''' and UserState properties.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TrsListDef()
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled, so the cast below runs only for
                ' a completed call.
                Me.RaiseExceptionIfNecessary
                ' Needs a results array with at least one element, since a null or empty array
                ' fails here with an exception. An element of another type fails the CType cast,
                ' while a Nothing element simply returns Nothing.
                Return CType(Me.results(0),TrsListDef())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as the class above for getTrsSites, with Result typed as TrsSite(). The results
    ''' array is read only at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTrsSitesCompletedEventArgsCD
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TrsSite()
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: a reply array whose first element is a TrsSite() of three sites yields
                ' that same three-site array object, not a copy of it.
                Return CType(Me.results(0),TrsSite())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for getStatesByList, with Result typed as StateCD().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStatesByListCompletedEventArgsCD
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StateCD()
            Get
                Me.RaiseExceptionIfNecessary
                ' A call that succeeded but whose first element is Nothing returns Nothing rather
                ' than an empty array, so callers that loop over Result should test for Nothing
                ' first.
                Return CType(Me.results(0),StateCD())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for getCountiesByList, with Result typed as CountyCD().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCountiesByListCompletedEventArgsCD
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CountyCD()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CountyCD())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for getTag with Result typed as tag(). Construction and the error check
    ''' follow the classes above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getTagCompletedEventArgsCD
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As tag()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),tag())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for getMode with Result typed as mode(). Cancellation or an error makes
    ''' Result throw, just as in the other args classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getModeCompletedEventArgsCD
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As mode()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),mode())
            End Get
        End Property
    End Class
    
    
    ''' <summary>
    ''' Client subclass whose two overrides only pass through to RRWsdlCD, so it behaves like the
    ''' base. The overrides give a place to change each outgoing request or incoming response
    ''' without editing the base class.
    ''' </summary>
    Public Class RRCDService
        Inherits RRWsdlCD
        
        ''' <summary>
        ''' Returns the base request for the given address unchanged. Settings added here would
        ''' apply to every request created through this method.
        ''' </summary>
        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            Return MyBase.GetWebRequest(uri)
        End Function
        
        ''' <summary>
        ''' Returns whatever the base response call yields, including any exception it throws, since
        ''' nothing here catches it.
        ''' </summary>
        Protected Overrides Function GetWebResponse(ByVal request As System.Net.WebRequest) As System.Net.WebResponse
            Return MyBase.GetWebResponse(request)
        End Function
    End Class
    
    ''' <summary>
    ''' Handler signature for getAgencyInfo completion. Unlike several delegates below, it takes an
    ''' args type without the CD suffix.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getAgencyInfoCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getAgencyInfoCompletedEventArgs)
    
    ''' <summary>
    ''' Takes the CD args class declared above, so handlers receive Result typed as CountyCD().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getCountiesByListCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getCountiesByListCompletedEventArgsCD)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getCountryInfoCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getCountryInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getCountryListCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getCountryListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getCountyInfoCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getCountyInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getModeCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getModeCompletedEventArgsCD)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getStateInfoCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getStateInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getStatesByListCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getStatesByListCompletedEventArgsCD)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getSubcatFreqsCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getSubcatFreqsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getTagCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getTagCompletedEventArgsCD)
    
    ''' <summary>
    ''' Pairs with getTrsBySysidCompletedEventArgsCD. A handler reading e.Result gets TrsListDef()
    ''' or the exception raised by RaiseExceptionIfNecessary.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getTrsBySysidCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getTrsBySysidCompletedEventArgsCD)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getTrsDetailsCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getTrsDetailsCompletedEventArgsCD)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getTrsFlavorCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getTrsFlavorCompletedEventArgs)
    
    ''' <summary>
    ''' Pairs with getTrsSitesCompletedEventArgsCD above, giving handlers TrsSite() through
    ''' e.Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getTrsSitesCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getTrsSitesCompletedEventArgsCD)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getTrsTalkgroupCatsCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getTrsTalkgroupCatsCompletedEventArgsCD)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getTrsTalkgroupsCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getTrsTalkgroupsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getTrsTypeCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getTrsTypeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub getTrsVoiceCompletedEventHandlerCD(ByVal sender As Object, ByVal e As getTrsVoiceCompletedEventArgs)
    
    ''' <summary>
    ''' The three search handlers take args types without the CD suffix, like the info handlers
    ''' above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub searchCountyFreqCompletedEventHandlerCD(ByVal sender As Object, ByVal e As searchCountyFreqCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub searchMetroFreqCompletedEventHandlerCD(ByVal sender As Object, ByVal e As searchMetroFreqCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
    Public Delegate Sub searchStateFreqCompletedEventHandlerCD(ByVal sender As Object, ByVal e As searchStateFreqCompletedEventArgs)
    
End Namespace

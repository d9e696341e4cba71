' Carries the outcome of each asynchronous call back to its completion handler, with one
' event-argument class per operation. Each constructor can only be called from code in the same
' assembly. It hands the error, cancellation flag and caller state to AsyncCompletedEventArgs and
' keeps the raw result array. Reading Result first lets the base class throw for a failed or
' cancelled call, then casts element 0 of that array to the operation's typed result. The thirteen
' classes differ only in that result type: ten return arrays and three return a single object.
Namespace com.radioreference.api

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class searchCountyFreqCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the untyped values handed to the constructor; only element 0 is ever read, so any
        ''' later elements are ignored.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The array reference itself is stored, not a copy, so later changes to it are visible
        ''' through Result. The exception, cancelled and userState arguments go to the base class,
        ''' which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As searchFreqResult()
            Get
                ' This must run before the index and cast. When Error is set it throws a
                ' TargetInvocationException wrapping that error, and when only Cancelled is true
                ' it throws InvalidOperationException, so a failed call never surfaces as an index
                ' or cast fault.
                Me.RaiseExceptionIfNecessary
                ' If element 0 holds a searchFreqResult array, that same array comes back: three
                ' entries in gives three out. An element of Nothing yields Nothing, and an element
                ' of another type throws InvalidCastException.
                Return CType(Me.results(0),searchFreqResult())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class searchStateFreqCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' If results is Nothing the constructor still succeeds; the failure only appears when
            ' Result indexes it, as a NullReferenceException after the error and cancellation
            ' checks pass.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As searchFreqResult()
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing is cached, so every read repeats the error check and the cast and
                ' returns the same element.
                Return CType(Me.results(0),searchFreqResult())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class searchMetroFreqCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As searchFreqResult()
            Get
                Me.RaiseExceptionIfNecessary
                ' The result type is searchFreqResult, shared with the county and state classes,
                ' so code consuming any of the three can handle the array the same way.
                Return CType(Me.results(0),searchFreqResult())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCountyFreqsByTagCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Results here are freq arrays rather than searchFreqResult arrays, so the two kinds of
        ''' result are not interchangeable between these classes.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As freq()
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty results array, with no error or cancellation, makes this index throw
                ' IndexOutOfRangeException rather than return Nothing.
                Return CType(Me.results(0),freq())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getAgencyFreqsByTagCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As freq()
            Get
                Me.RaiseExceptionIfNecessary
                ' The result is the same freq array type as the county-tag class; only the
                ' operation that constructs it differs.
                Return CType(Me.results(0),freq())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getMetroAreaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Metro()
            Get
                Me.RaiseExceptionIfNecessary
                ' Only the outer array is cast, so a Nothing element inside the returned Metro
                ' array is passed through unchanged.
                Return CType(Me.results(0),Metro())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getMetroAreaInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The result is typed as a County array, so handlers for this operation receive County
        ''' elements.
        ''' </summary>
        Public ReadOnly Property Result() As County()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),County())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getZipcodeInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' This is one of three classes whose Result is a single object rather than an array, so
        ''' callers test for Nothing instead of checking Length.
        ''' </summary>
        Public ReadOnly Property Result() As ZipInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ZipInfo)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fccGetCallsignCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As fccCallsignDetails
            Get
                Me.RaiseExceptionIfNecessary
                ' A single fccCallsignDetails value is returned, so unlike the array results there
                ' is no element count to inspect.
                Return CType(Me.results(0),fccCallsignDetails)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fccGetRadioServiceCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' A handler that wants to avoid the exception should test Error and Cancelled before
        ''' reading this property, since the check above throws on every read.
        ''' </summary>
        Public ReadOnly Property Result() As fccRadioServiceCode()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),fccRadioServiceCode())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fccGetProxCallsignsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The returned proxCallsignResult array is the one held in results(0), so modifying it
        ''' changes what later reads return.
        ''' </summary>
        Public ReadOnly Property Result() As proxCallsignResult()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),proxCallsignResult())
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getUserDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UserInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' The single UserInfo value is taken from element 0, and the check above throws on
                ' every read of a failed call, not only the first.
                Return CType(Me.results(0),UserInfo)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9222.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getUserFeedBroadcastsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Like every class here, this adds no state beyond the results array and relies on the
        ''' inherited UserState to match the completion to the call that started it.
        ''' </summary>
        Public ReadOnly Property Result() As userFeedBroadcast()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),userFeedBroadcast())
            End Get
        End Property
    End Class

End Namespace

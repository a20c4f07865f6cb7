' Defines completion data and handler delegates for asynchronous web-service calls: each operation
' has one AsyncCompletedEventArgs subclass holding a raw results array, plus a delegate type that
' takes it. Code in the same assembly builds an args object from the results array, any error, the
' cancellation flag and the user state, and passes it to handlers typed by the matching delegate.
' A handler reads Result, which first rethrows any recorded error or cancellation and only then
' casts the first array element. SayHelloWelmeviaTazrim yields a String, and every other operation
' yields an XmlElement.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' The debugger-step-through attribute makes the debugger step over these members, and the designer
''' category "code" keeps the designer from opening the class as a visual component.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class SayHelloWelmeviaTazrimCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Holds the values passed back by the call. Only element 0 is ever read, so when no error or
    ''' cancellation is recorded the array must have at least one element.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Friend, so only code in the same assembly can create these args; handlers elsewhere only
    ''' receive them.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The base class stores the error, cancellation flag and user state, exposes them as
        ' Error, Cancelled and UserState, and uses them in RaiseExceptionIfNecessary.
        MyBase.New(exception, cancelled, userState)
        ' Keeps the caller's array reference as passed; nothing is read from it until Result is
        ' requested.
        Me.results = results
    End Sub

    ''' <summary>
    ''' Handlers can test e.Error and e.Cancelled before reading this, because reading it on a
    ''' failed or cancelled call throws instead of returning.
    ''' </summary>
    Public ReadOnly Property Result() As String
        Get
            ' Runs before the array is touched. If Error is set, it throws a
            ' TargetInvocationException wrapping that error, and if Cancelled is True, it throws
            ' an InvalidOperationException, so a failed call never reaches the cast below.
            Me.RaiseExceptionIfNecessary
            ' CType to String returns Nothing for a Nothing element and throws
            ' InvalidCastException for an element of another type.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Same shape as the class above, but Result is typed as XmlElement, so the handler gets an XML
''' node whose children it must walk itself.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class WelmeviaCustomerDocumentsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlElement
        Get
            Me.RaiseExceptionIfNecessary
            ' Example: with results = {someElement} and no error, this returns someElement. With
            ' results = {Nothing}, it returns Nothing, so a handler should check for Nothing
            ' before reading child nodes.
            Return CType(Me.results(0),System.Xml.XmlElement)
        End Get
    End Property
End Class

''' <summary>
''' Members match WelmeviaCustomerDocumentsCompletedEventArgs exactly, but this is a distinct type,
''' so its delegate accepts only this operation's results.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class WelmeviaCustomerDocumentsByTypeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlElement
        Get
            ' Same order as the other getters: status check first, array access second, so an
            ' error never surfaces as an index or cast exception.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Xml.XmlElement)
        End Get
    End Property
End Class

''' <summary>
''' Args for the suppliers open-journals operation. It behaves like the other XmlElement-returning
''' args and differs only by type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class WelmeviaSuppliersOpenJournalsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlElement
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Xml.XmlElement)
        End Get
    End Property
End Class

''' <summary>
''' Args for the customers open-journals operation, kept distinct from the suppliers variant even
''' though both carry an XmlElement.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class WelmeviaCustomersOpenJournalsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlElement
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Xml.XmlElement)
        End Get
    End Property
End Class

''' <summary>
''' Args for the bank open-journals operation. Result follows the same check-then-cast rule.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class WelmeviaBankOpenJournalsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlElement
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Xml.XmlElement)
        End Get
    End Property
End Class

''' <summary>
''' This is a separate args type from WelmeviaBankOpenJournals. A handler written for one does
''' not match the other's delegate, even though both carry an XmlElement.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class WelmeviaBankOpenJournals2CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Reads element 0 under the same guard as every other args type; only the declared type of
    ''' this class differs.
    ''' </summary>
    Public ReadOnly Property Result() As System.Xml.XmlElement
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Xml.XmlElement)
        End Get
    End Property
End Class

''' <summary>
''' Args for the check open-journals operation, with the same single-element XmlElement result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class WelmeviaCheckOpenJournalsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlElement
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Xml.XmlElement)
        End Get
    End Property
End Class

''' <summary>
''' Args for the cash-box report operation. A cancelled call throws from Result rather than
''' returning Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class WelmeviaCashBoxReportCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlElement
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Xml.XmlElement)
        End Get
    End Property
End Class

''' <summary>
''' Args for the deposit cash-box report operation, distinct from the plain cash-box report args
''' even though the members match.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class WelmeviaDepositCashBoxReportCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As System.Xml.XmlElement
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),System.Xml.XmlElement)
        End Get
    End Property
End Class

''' <summary>
''' Each delegate pairs one operation with its args type. A handler receives the raising object as
''' sender and reads the outcome from e.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub SayHelloWelmeviaTazrimCompletedEventHandler(ByVal sender As Object, ByVal e As SayHelloWelmeviaTazrimCompletedEventArgs)

''' <summary>
''' Typed to WelmeviaCustomerDocumentsCompletedEventArgs, so a handler for the by-type variant
''' cannot be attached here without its own method.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub WelmeviaCustomerDocumentsCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCustomerDocumentsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub WelmeviaCustomerDocumentsByTypeCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCustomerDocumentsByTypeCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub WelmeviaSuppliersOpenJournalsCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaSuppliersOpenJournalsCompletedEventArgs)

''' <summary>
''' The customers and suppliers open-journals delegates differ only in args type, so the compiler
''' keeps their handlers apart.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub WelmeviaCustomersOpenJournalsCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCustomersOpenJournalsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub WelmeviaBankOpenJournalsCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaBankOpenJournalsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub WelmeviaBankOpenJournals2CompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaBankOpenJournals2CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub WelmeviaCheckOpenJournalsCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCheckOpenJournalsCompletedEventArgs)

''' <summary>
''' Handlers for the cash-box report receive its XmlElement through e.Result once the status check
''' passes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub WelmeviaCashBoxReportCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaCashBoxReportCompletedEventArgs)

''' <summary>
''' The last delegate follows the same pattern: sender is the raising object and e carries the
''' deposit cash-box report outcome.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub WelmeviaDepositCashBoxReportCompletedEventHandler(ByVal sender As Object, ByVal e As WelmeviaDepositCashBoxReportCompletedEventArgs)

' Carries the outcome of asynchronous web service calls to their completion handlers. The args
' classes here each pair the raw object array that a finished call produced with the base
' AsyncCompletedEventArgs state (error, cancellation, user state). Each exposes element 0 as a
' typed Result, which first lets the base rethrow a recorded failure or cancellation and only then
' converts that element. Each handler delegate ties a sender to one args type; some take plain
' AsyncCompletedEventArgs, which carries no Result. The two enums are serializable, carry an XML
' type namespace and number their members from zero, so XmlSerializer writes their values by name.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class GetListaOrdiniCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw return values of the finished call, kept exactly as passed in (the reference, not a
    ''' copy); Result reads only element 0.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in the same assembly can create these args; the outcome array and the
    ''' failure state are fixed together here and cannot be changed later through this class.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The base constructor receives the failure state before the results are stored, but
        ' nothing reads either one until Result or the base properties are used.
        MyBase.New(exception, cancelled, userState)
        ' The Me qualifier is required because the parameter shares the field's name; without it
        ' the parameter would be assigned to itself and the field would stay Nothing.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As System.Data.DataTable
        Get
            ' Runs before any indexing. A recorded Error is rethrown wrapped in a
            ' TargetInvocationException, with the original in InnerException; otherwise a
            ' cancelled call throws InvalidOperationException. A failed call therefore never
            ' returns a table.
            Me.RaiseExceptionIfNecessary
            ' Reference cast of element 0: a Nothing element returns Nothing, a derived typed
            ' table passes, and any other type, such as a DataSet, throws InvalidCastException; an
            ' empty array throws IndexOutOfRangeException instead.
            Return CType(Me.results(0),System.Data.DataTable)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetListaOrdiniCompletedEventHandler(ByVal sender As Object, ByVal e As GetListaOrdiniCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class GetListaOrdiniOperatoriCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Single-slot convention: Result reads index 0 and ignores the rest, so a two-element array
    ''' yields only its first table.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Built and handed over in one step by completion code in the same assembly; outside code only
    ''' receives it through a GetListaOrdiniOperatoriCompletedEventHandler.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The base class stores exception, cancelled and userState behind its Error, Cancelled and
        ' UserState properties; reading those never throws, so a handler can test them before
        ' touching Result.
        MyBase.New(exception, cancelled, userState)
        ' Because the array itself is shared, a later write to its element 0 by the code that
        ' built it changes what Result returns.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As System.Data.DataTable
        Get
            ' Nothing is cached: every read of Result repeats this check and the cast, so on a
            ' failed call each read throws again.
            Me.RaiseExceptionIfNecessary
            ' The table returned is the very object held in the array, so row changes made by one
            ' reader are seen by every other reader of Result.
            Return CType(Me.results(0),System.Data.DataTable)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetListaOrdiniOperatoriCompletedEventHandler(ByVal sender As Object, ByVal e As GetListaOrdiniOperatoriCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class IsOrdineRinnovoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Element 0 is converted to Boolean on each read; see Result for how values other than a boxed
    ''' Boolean are handled.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' The cancelled flag and the exception are independent inputs; when both are given, the check
    ''' in Result reports the exception, not the cancellation.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws before any conversion, so a cancelled or failed call cannot be mistaken for a
            ' False answer.
            Me.RaiseExceptionIfNecessary
            ' CType from Object uses the Visual Basic runtime conversion, not a plain unbox:
            ' Nothing gives False, a boxed number gives True unless it is zero (0 gives False, 3
            ' gives True), the string "True" is parsed, and an unparsable string throws
            ' InvalidCastException.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsOrdineRinnovoCompletedEventHandler(ByVal sender As Object, ByVal e As IsOrdineRinnovoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class AddOrdineCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Only index 0 matters here; its value is converted to Integer each time Result is read.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Constructed once per completion; results cannot be replaced afterwards, as the field is
    ''' private and has no setter.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Passing userState through lets a handler match this completion to the call that started
        ' it when several such calls are outstanding.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            ' The exception surfaces at the point where Result is read, wherever that is, rather
            ' than when these args were built.
            Me.RaiseExceptionIfNecessary
            ' Late conversion to Integer: Nothing gives 0, which is indistinguishable from a real
            ' 0; a boxed Long 7 gives 7; a Double 2.5 rounds to even and gives 2; a value beyond
            ' the Integer range throws OverflowException.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As AddOrdineCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class AddOrdineModuliCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Typed as an Object array so that one args shape fits any return; the element type is only
    ''' checked when Result converts it.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' The four arguments map straight onto state with no checks, so inconsistent input, such as an
    ''' error together with a valid result, is kept as given, and Result then throws.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Assigns the reference, so a zero-length or Nothing array is accepted here and only fails
        ' later, when Result indexes it.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            ' Because the class is marked DebuggerStepThrough, stepping into Result in the
            ' debugger passes over this check and the conversion.
            Me.RaiseExceptionIfNecessary
            ' Negative values pass through unchanged, e.g. a boxed -1 gives -1; under Visual Basic
            ' rules a boxed Boolean True converts to -1 and False to 0.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddOrdineModuliCompletedEventHandler(ByVal sender As Object, ByVal e As AddOrdineModuliCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class IsOrdineModuliCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Its element 0 must be convertible to Boolean; any other elements are never read.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend constructor on a Partial class: other parts of the same class may add members, but
    ''' callers outside the assembly can only consume these args, never create them.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' When Error is set, the thrown TargetInvocationException keeps the original failure
            ' in InnerException; a handler that needs the original exception type can read Error
            ' directly instead.
            Me.RaiseExceptionIfNecessary
            ' A string element is parsed: "False" gives False, while a string that is neither a
            ' Boolean word nor a number throws InvalidCastException rather than giving False.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsOrdineModuliCompletedEventHandler(ByVal sender As Object, ByVal e As IsOrdineModuliCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class AddOrdineGratuitoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Private, with no property exposing it, so the array can only be reached through Result's
    ''' element 0.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' All four arguments come from the code that completes the call; this class adds nothing but
    ''' the typed view over results.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' No validation happens here: a Nothing exception with cancelled False marks a successful
        ' call, and Result will then read element 0.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            ' If the call both failed and was cancelled, the failure wins, because the base checks
            ' Error before Cancelled.
            Me.RaiseExceptionIfNecessary
            ' A string element is parsed: "42" gives 42, while "4x" throws InvalidCastException; a
            ' Decimal 1.5 rounds to even and gives 2.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddOrdineGratuitoCompletedEventHandler(ByVal sender As Object, ByVal e As AddOrdineGratuitoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class AddOrdineGratuito2CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same layout as AddOrdineGratuitoCompletedEventArgs, but the two classes share no base beyond
    ''' AsyncCompletedEventArgs, so a handler for one cannot take the other.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The userState object is returned unchanged by UserState and is not inspected here;
        ' Nothing is allowed.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            ' On a successful call this does nothing; it only throws when the base recorded an
            ' error or a cancellation.
            Me.RaiseExceptionIfNecessary
            ' Conversion failures thrown here, InvalidCastException or OverflowException, are not
            ' wrapped, unlike a recorded Error, which arrives inside a TargetInvocationException.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddOrdineGratuito2CompletedEventHandler(ByVal sender As Object, ByVal e As AddOrdineGratuito2CompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class DeleteOrdineCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' One array per completion; nothing here shares it between instances unless the creating code
    ''' passes the same array twice.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Taking exception and cancelled separately lets the completing code report a failure without
    ''' a result; results may then hold anything, as Result throws before using it.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' The field is now set and is never reassigned by this class; Result is its only reader.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            ' A cancelled call makes this throw InvalidOperationException, so handlers for calls
            ' that may be cancelled should check Cancelled first.
            Me.RaiseExceptionIfNecessary
            ' A Single or Double element outside the Integer range, e.g. 3e9, throws
            ' OverflowException rather than wrapping around.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteOrdineCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class DeleteOrdiniApertiClienteCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Kept for the lifetime of the args; since it is never cleared, a large returned value stays
    ''' reachable as long as the args are.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' results arrives already populated; the constructor neither reads nor validates it, so an
    ''' array of the wrong shape fails only when Result is read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' After this line the instance holds all it needs; Result has no input other than this
        ' array and the base state.
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            ' Placed inside the getter, so building args for a failed call never throws; only
            ' reading Result does.
            Me.RaiseExceptionIfNecessary
            ' Uses only element 0: an array {5, 9} gives 5, and a boxed Short or Byte element
            ' widens to Integer without loss.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteOrdiniApertiClienteCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteOrdiniApertiClienteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class UpdateOrdineCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Private, but a Partial class shares its private members across all of its parts, so code in
    ''' another part of this class can reach it.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Parameter order follows the results-first convention used by every args class in this file,
    ''' followed by the three base-class values.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            ' A handler that reads Result without checking Error gets the exception inside its own
            ' code, so it must catch TargetInvocationException or InvalidOperationException there.
            Me.RaiseExceptionIfNecessary
            ' A boxed Integer is unboxed as is, while a boxed UInteger above 2147483647 throws
            ' OverflowException.
            Return CType(Me.results(0),Integer)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateOrdineCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class TrasformaPreventivoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Object-typed so that the same completion path can carry any value; only Result decides that
    ''' it must become a Boolean.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Nothing in the constructor throws; failures are deferred to Result.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Must be the first statement of the constructor; the base stores the state that
        ' RaiseExceptionIfNecessary later inspects.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws before the array is touched, so on a failed call even a Nothing results array
            ' causes no NullReferenceException.
            Me.RaiseExceptionIfNecessary
            ' A boxed Double 0.0 gives False and -0.5 gives True, since any nonzero number
            ' converts to True.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TrasformaPreventivoCompletedEventHandler(ByVal sender As Object, ByVal e As TrasformaPreventivoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddArticoloCarrelloCompletedEventHandler(ByVal sender As Object, ByVal e As AddArticoloCarrelloCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddArticoloModuloCarrelloCompletedEventHandler(ByVal sender As Object, ByVal e As AddArticoloModuloCarrelloCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddArticoloModuloCompletedEventHandler(ByVal sender As Object, ByVal e As AddArticoloModuloCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddArticoloOrdine2CompletedEventHandler(ByVal sender As Object, ByVal e As AddArticoloOrdine2CompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddArticoloOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As AddArticoloOrdineCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddChangeLogCompletedEventHandler(ByVal sender As Object, ByVal e As AddChangeLogCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddChangeLogDetailCompletedEventHandler(ByVal sender As Object, ByVal e As AddChangeLogDetailCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddClienteCompletedEventHandler(ByVal sender As Object, ByVal e As AddClienteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddClienteSenzaCodiceCompletedEventHandler(ByVal sender As Object, ByVal e As AddClienteSenzaCodiceCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddComuniCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddComunicatoCompletedEventHandler(ByVal sender As Object, ByVal e As AddComunicatoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddDocumentoCompletedEventHandler(ByVal sender As Object, ByVal e As AddDocumentoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddFaqCompletedEventHandler(ByVal sender As Object, ByVal e As AddFaqCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddFatturaCompletedEventHandler(ByVal sender As Object, ByVal e As AddFatturaCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddFeedbackCompletedEventHandler(ByVal sender As Object, ByVal e As AddFeedbackCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddFormazioneCompletedEventHandler(ByVal sender As Object, ByVal e As AddFormazioneCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddIndirizzoCompletedEventHandler(ByVal sender As Object, ByVal e As AddIndirizzoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddListinoModuliCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddLogPublicCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddNazioniCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddNewsCompletedEventHandler(ByVal sender As Object, ByVal e As AddNewsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddNotaDiCreditoCompletedEventHandler(ByVal sender As Object, ByVal e As AddNotaDiCreditoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddOrdinePagatoCollabCompletedEventHandler(ByVal sender As Object, ByVal e As AddOrdinePagatoCollabCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddOrdineRivCollabCompletedEventHandler(ByVal sender As Object, ByVal e As AddOrdineRivCollabCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddOtpCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddPartecipanteFormazioneCompletedEventHandler(ByVal sender As Object, ByVal e As AddPartecipanteFormazioneCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddPreventivo2CompletedEventHandler(ByVal sender As Object, ByVal e As AddPreventivo2CompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddPreventivoCompletedEventHandler(ByVal sender As Object, ByVal e As AddPreventivoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddPromoCompletedEventHandler(ByVal sender As Object, ByVal e As AddPromoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddProvinceCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddRecapitoCompletedEventHandler(ByVal sender As Object, ByVal e As AddRecapitoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddRinnovo2CompletedEventHandler(ByVal sender As Object, ByVal e As AddRinnovo2CompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddRinnovoCompletedEventHandler(ByVal sender As Object, ByVal e As AddRinnovoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AddSmsCompletedEventHandler(ByVal sender As Object, ByVal e As AddSmsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AggiornaOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As AggiornaOrdineCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AssemblaGsSentryCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub AzzeraPagamentiCollabCompletedEventHandler(ByVal sender As Object, ByVal e As AzzeraPagamentiCollabCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub BloccaPCCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub BloccoClienteCompletedEventHandler(ByVal sender As Object, ByVal e As BloccoClienteCompletedEventArgs)

'''<remarks/>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum CampiRicercaCliente
    
    '''<remarks/>
    Cognome = 0
    
    '''<remarks/>
    Nome = 1
    
    '''<remarks/>
    Denominazione = 2
    
    '''<remarks/>
    CodiceFiscale = 3
    
    '''<remarks/>
    PartitaIva = 4
    
    '''<remarks/>
    Recapito = 5
    
    '''<remarks/>
    Professione = 6
    
    '''<remarks/>
    TipoCliente = 7
    
    '''<remarks/>
    Comune = 8
    
    '''<remarks/>
    Cap = 9
    
    '''<remarks/>
    Provincia = 10
    
    '''<remarks/>
    SiglaProv = 11
    
    '''<remarks/>
    Regione = 12
    
    '''<remarks/>
    ZonaItalia = 13
    
    '''<remarks/>
    Indirizzo = 14
    
    '''<remarks/>
    Frazione = 15
    
    '''<remarks/>
    Nazione = 16
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CercaClienteCompletedEventHandler(ByVal sender As Object, ByVal e As CercaClienteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CercaClienteOperatoreCompletedEventHandler(ByVal sender As Object, ByVal e As CercaClienteOperatoreCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CercaComuniByCapCompletedEventHandler(ByVal sender As Object, ByVal e As CercaComuniByCapCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CercaComuniCompletedEventHandler(ByVal sender As Object, ByVal e As CercaComuniCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CheckConnectionCompletedEventHandler(ByVal sender As Object, ByVal e As CheckConnectionCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CheckHardKey2CompletedEventHandler(ByVal sender As Object, ByVal e As CheckHardKey2CompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CheckHardKeyCompletedEventHandler(ByVal sender As Object, ByVal e As CheckHardKeyCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CheckMainPwdCompletedEventHandler(ByVal sender As Object, ByVal e As CheckMainPwdCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ChiaviHWReteOrdinabiliCompletedEventHandler(ByVal sender As Object, ByVal e As ChiaviHWReteOrdinabiliCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ChiaviHWSingoleOrdinabiliCompletedEventHandler(ByVal sender As Object, ByVal e As ChiaviHWSingoleOrdinabiliCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CodiceClienteDisponibileCompletedEventHandler(ByVal sender As Object, ByVal e As CodiceClienteDisponibileCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CodiceModuloDisponibileCompletedEventHandler(ByVal sender As Object, ByVal e As CodiceModuloDisponibileCompletedEventArgs)

'''<remarks/>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum Connettore
    
    '''<remarks/>
    Nessuno = 0
    
    '''<remarks/>
    [AND] = 1
    
    '''<remarks/>
    [OR] = 2
    
    '''<remarks/>
    [NOT] = 3
    
    '''<remarks/>
    AND_NOT = 4
    
    '''<remarks/>
    OR_NOT = 5
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ContaLicenzeRilasciateCompletedEventHandler(ByVal sender As Object, ByVal e As ContaLicenzeRilasciateCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CountArticoliOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As CountArticoliOrdineCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CreaActivationSetupCompletedEventHandler(ByVal sender As Object, ByVal e As CreaActivationSetupCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CreaCarrelloCompletedEventHandler(ByVal sender As Object, ByVal e As CreaCarrelloCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CreaContrattoLicenzaCompletedEventHandler(ByVal sender As Object, ByVal e As CreaContrattoLicenzaCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub CreaPacchettoSoftwareCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DataScadenzaRinnovoCompletedEventHandler(ByVal sender As Object, ByVal e As DataScadenzaRinnovoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteAllArticoliOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteAllArticoliOrdineCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteArticoloCarrelloCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteArticoloCarrelloCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteArticoloCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteArticoloCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteArticoloOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteArticoloOrdineCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteCarrelloCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteCarrelloCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteChangeLogCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteChangeLogCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteChangeLogDetailCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteChangeLogDetailCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteClienteCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteClienteCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteComunicatoCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteComunicatoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteDettaglioOrdineModuliCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteDettaglioOrdineModuliCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteDettaglioOrdineModuloCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteDettaglioOrdineModuloCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteDocumentoCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteDocumentoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteFaqCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteFaqCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteFormNewsletterDaElencoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteIndirizzoCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteIndirizzoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteLicenzaTempoCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteLicenzaTempoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteNewsCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteNewsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteOrdineRivCollabCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeletePartecipanteFormazioneCompletedEventHandler(ByVal sender As Object, ByVal e As DeletePartecipanteFormazioneCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeletePromoCompletedEventHandler(ByVal sender As Object, ByVal e As DeletePromoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub DeleteRecapitoCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteRecapitoCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ElencoDestinatariSmsCompletedEventHandler(ByVal sender As Object, ByVal e As ElencoDestinatariSmsCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ElencoModuliAcquistabiliCompletedEventHandler(ByVal sender As Object, ByVal e As ElencoModuliAcquistabiliCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ElencoModuliAcquistatiCompletedEventHandler(ByVal sender As Object, ByVal e As ElencoModuliAcquistatiCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ElencoModuliAcquistatiSoftwareCompletedEventHandler(ByVal sender As Object, ByVal e As ElencoModuliAcquistatiSoftwareCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ElencoSoftwareAcquistatiCompletedEventHandler(ByVal sender As Object, ByVal e As ElencoSoftwareAcquistatiCompletedEventArgs)

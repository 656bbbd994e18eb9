Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PelvirioWebData

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetFlightClassNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetFlightClassNameCompletedEventArgs)

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members, so breakpoints in them are
    ''' skipped while stepping. DesignerCategory("code") makes the IDE open the file as code rather
    ''' than in a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetFlightClassNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the decoded reply values in reply order. The properties index into it directly and
        ''' never check its length.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend means only this assembly can create these arguments. Callers receive them through
        ''' the completion event and cannot build one themselves.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Hands the failure, cancel flag and caller token to AsyncCompletedEventArgs, which
            ' exposes them as Error, Cancelled and UserState. Result reads the first two through
            ' RaiseExceptionIfNecessary, and UserState lets a handler match this event to the call
            ' that started it.
            MyBase.New(exception, cancelled, userState)
            ' The array is held by reference, not copied. Anything that later changes its elements
            ' changes what Result returns.
            Me.results = results
        End Sub

        ''' <summary>
        ''' Nothing is cached. Each read repeats the status check and the cast, so on a failed call
        ''' every read throws again.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' This call has to come before the index. It throws TargetInvocationException
                ' wrapping Error when the call failed, and InvalidOperationException when it was
                ' cancelled. Without it, a failed call would be read as if it had succeeded.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element comes back as Nothing rather than an empty string, so callers
                ' must check for it before using string members.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetFlightClassAndCabinNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetFlightClassAndCabinNameCompletedEventArgs)

    ''' <summary>
    ''' Carries two strings from one reply, where every other holder in this namespace carries one
    ''' value. It is the e argument of GetFlightClassAndCabinNameCompletedEventHandler, declared
    ''' just above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetFlightClassAndCabinNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Expected to hold at least two elements, the class name at index 0 and the cabin name at
        ''' index 1. Nothing here checks that length.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Only code in this assembly can construct it, so the slot layout both properties rely on
        ''' is fixed by whoever raises the completion event, not by handler code.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' When exception is Nothing and cancelled is False, the base check used by both
            ' properties does nothing and the reads go straight to the array.
            MyBase.New(exception, cancelled, userState)
            ' Stored without a Nothing check. A Nothing array makes each property read after a
            ' successful call fail with NullReferenceException at the index.
            Me.results = results
        End Sub

        ''' <summary>
        ''' Reading either property runs the same failure and cancellation check, so each access can
        ''' throw.
        ''' </summary>
        Public ReadOnly Property flightClassName() As String
            Get
                ' The base check tests Error before Cancelled. A call that both failed and was
                ' cancelled therefore surfaces as TargetInvocationException, whose InnerException
                ' is the original exception.
                Me.RaiseExceptionIfNecessary
                ' The class name is always read from the first slot. The two properties depend on
                ' that fixed order, and swapping the indexes would silently exchange class and
                ' cabin names.
                Return CType(Me.results(0),String)
            End Get
        End Property

        ''' <summary>
        ''' Independent of flightClassName: reading one never touches or validates the other slot. A
        ''' handler that reads only the class name works even when the array has no second element.
        ''' </summary>
        Public ReadOnly Property cabinName() As String
            Get
                ' Because the check comes first, a failed call reports its wrapped error here
                ' rather than an index error, even when the array is short or empty.
                Me.RaiseExceptionIfNecessary
                ' The cabin name is always read from the second slot, so this needs at least two
                ' elements. With only one, reading this property throws IndexOutOfRangeException
                ' even though flightClassName still works.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetCarrierHostCompletedEventHandler(ByVal sender As Object, ByVal e As GetCarrierHostCompletedEventArgs)

    ''' <summary>
    ''' Delivers the single string reply of GetCarrierHost to handlers of
    ''' GetCarrierHostCompletedEventHandler, declared just above. Every later holder reads only
    ''' index 0 in the same way, and only one of them returns Boolean instead of String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCarrierHostCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only index 0 is ever read, and extra elements are kept but ignored. An empty array makes
        ''' Result throw IndexOutOfRangeException after a successful call.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The base class keeps the status and token, and this class keeps only the reply values.
        ''' Because of that split, Error and Cancelled can be read without touching the array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Error and Cancelled can be read without the check, so a handler that wants to avoid
        ''' exceptions can test them before reading this property.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast follows Visual Basic conversion rules rather than a plain type test. A
                ' non-string element such as the Integer 42 comes back as "42" instead of
                ' throwing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetCarrierDecodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCarrierDecodeCompletedEventArgs)

    ''' <summary>
    ''' Delivers the single string reply of GetCarrierDecode to
    ''' GetCarrierDecodeCompletedEventHandler handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCarrierDecodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Status and reply arrive together in this one call, so the object's status is fixed at
        ''' construction. Only the elements of the shared array can still change.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' When Error is Nothing but the call was cancelled, this throws
                ' InvalidOperationException even if the array already holds a value. A reply that
                ' arrived anyway cannot be read through Result.
                Me.RaiseExceptionIfNecessary
                ' The string comes back exactly as stored, with no trimming or case change, so any
                ' whitespace or case from the reply reaches the handler.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetEquipmentDecodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetEquipmentDecodeCompletedEventArgs)

    ''' <summary>
    ''' Delivers the single string reply of GetEquipmentDecode to
    ''' GetEquipmentDecodeCompletedEventHandler handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetEquipmentDecodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Read-only, so a handler cannot replace the value, although the array behind it is shared
        ''' with the code that built this object.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' For a failure, the base class builds a new TargetInvocationException on each
                ' call, with the stored Error as its InnerException. Catch that type and unwrap it
                ' to see the real cause.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetHotelChainDecodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetHotelChainDecodeCompletedEventArgs)

    ''' <summary>
    ''' Delivers the single string reply of GetHotelChainDecode to
    ''' GetHotelChainDecodeCompletedEventHandler handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetHotelChainDecodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' If results itself is Nothing, this index throws NullReferenceException once the
                ' status check passes. A Nothing element, by contrast, just yields Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetCarVendorDecodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCarVendorDecodeCompletedEventArgs)

    ''' <summary>
    ''' Delivers the single string reply of GetCarVendorDecode to
    ''' GetCarVendorDecodeCompletedEventHandler handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCarVendorDecodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Boolean element would convert to "True" or "False" under the same Visual Basic
                ' rules, so the String property type alone does not show the reply was text.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetCarTypeDecodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCarTypeDecodeCompletedEventArgs)

    ''' <summary>
    ''' Delivers the single string reply of GetCarTypeDecode to
    ''' GetCarTypeDecodeCompletedEventHandler handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCarTypeDecodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' Cancelled and Error come only from the constructor arguments, so the same
                ' instance gives the same outcome for this check on every read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetTravelPortDecodedCompletedEventHandler(ByVal sender As Object, ByVal e As GetTravelPortDecodedCompletedEventArgs)

    ''' <summary>
    ''' Delivers the single string reply of GetTravelPortDecoded to
    ''' GetTravelPortDecodedCompletedEventHandler handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTravelPortDecodedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A one-value reply is expected as a one-element array. For example, results =
                ' {"text"} with no error gives Result = "text".
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetCityPortDecodedCompletedEventHandler(ByVal sender As Object, ByVal e As GetCityPortDecodedCompletedEventArgs)

    ''' <summary>
    ''' Delivers the single string reply of GetCityPortDecoded to
    ''' GetCityPortDecodedCompletedEventHandler handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCityPortDecodedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' On success with results = {Nothing}, the check passes and Result returns
                ' Nothing. With results = {}, it throws IndexOutOfRangeException at the index
                ' below.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetCityFromTravelPortDecodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCityFromTravelPortDecodeCompletedEventArgs)

    ''' <summary>
    ''' Delivers the single string reply of GetCityFromTravelPortDecode to
    ''' GetCityFromTravelPortDecodeCompletedEventHandler handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCityFromTravelPortDecodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Result can be read any number of times. Since nothing is cached, each read
                ' reflects the array element as it is at that moment.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub GetCountryCodeFromTravelOrCityPortCompletedEventHandler(ByVal sender As Object, ByVal e As GetCountryCodeFromTravelOrCityPortCompletedEventArgs)

    ''' <summary>
    ''' Delivers the single string reply of GetCountryCodeFromTravelOrCityPort to
    ''' GetCountryCodeFromTravelOrCityPortCompletedEventHandler handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCountryCodeFromTravelOrCityPortCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' The reply text is passed on unchecked, with no validation of its length or
                ' format.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub isPCCAuthorisedCompletedEventHandler(ByVal sender As Object, ByVal e As isPCCAuthorisedCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of isPCCAuthorised to isPCCAuthorisedCompletedEventHandler handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class isPCCAuthorisedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The authorisation answer arrives as a string, not a Boolean, so callers have to
        ''' interpret its text themselves.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' A failed or cancelled call throws here, so a handler cannot mistake a failure
                ' for answer text.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub isPCCAuthorisedWithResponseCompletedEventHandler(ByVal sender As Object, ByVal e As isPCCAuthorisedWithResponseCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of isPCCAuthorisedWithResponse to its handlers. Its layout matches
    ''' isPCCAuthorisedCompletedEventArgs, but the two are separate types, so a handler written for
    ''' one cannot receive the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class isPCCAuthorisedWithResponseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' This is the same single-string shape as isPCCAuthorised, read from the first slot only.
        ''' Any further reply values in the array are ignored.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub TrackTelMeFareFinderCompletedEventHandler(ByVal sender As Object, ByVal e As TrackTelMeFareFinderCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of TrackTelMeFareFinder to TrackTelMeFareFinderCompletedEventHandler
    ''' handlers as a Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TrackTelMeFareFinderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Still an Object array like the string holders; the Boolean type is applied only when
        ''' Result casts slot 0.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' This is the only holder here whose result is Boolean instead of String.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Runs before the cast below, so a failed call throws rather than reporting False.
                ' Beyond Nothing, numeric elements convert by value, with 0 giving False and any
                ' other number True, and the string "True" gives True.
                Me.RaiseExceptionIfNecessary
                ' A reply element that is Nothing converts to False here rather than failing, so a
                ' missing value cannot be told apart from a real False. An element that is not
                ' Boolean-convertible, such as the string "yes", throws InvalidCastException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub UpdateFlightClassNamesCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateFlightClassNamesCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of UpdateFlightClassNames to UpdateFlightClassNamesCompletedEventHandler
    ''' handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateFlightClassNamesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The outcome of the update comes back as a single string read from the first slot. A
        ''' failed call throws here instead of returning text.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")>  _
    Public Delegate Sub UpdateHostedCarriersCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateHostedCarriersCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of UpdateHostedCarriers to UpdateHostedCarriersCompletedEventHandler
    ''' handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateHostedCarriersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' As in every holder here, the constructor does no validation, so a bad array is found
        ''' only when Result is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Like the other single-value holders, this reads only the first element, after the
        ''' failure and cancellation check.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace

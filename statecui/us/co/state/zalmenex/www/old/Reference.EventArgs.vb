' Carries the outcome of asynchronous web-service calls to the handlers of their completion
' events. Each class inherits AsyncCompletedEventArgs and receives, through its Friend
' constructor, a results array plus the error, cancellation flag and caller state, which go to the
' base class. Reading Result first calls RaiseExceptionIfNecessary and only then casts element 0
' of the stored array to that class's result type. A handler should therefore check Error and
' Cancelled before touching Result, or the read throws. All classes here follow this one shape and
' differ only in their result type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace us.co.state.zalmenex.www.old
    
    ''' <summary>
    ''' Completion data for a call whose payload is a CropCCH array. DebuggerStepThrough makes the
    ''' debugger step over these members, and DesignerCategory "code" makes the IDE open the class
    ''' in the code editor rather than a designer surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropsAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw payload of the completed call; only index 0 is ever read, so any further elements
        ''' are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can build these arguments; handlers receive
        ''' them ready-made and cannot construct their own.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array reference itself, so the array is not copied and later changes by
            ' its owner show through Result.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CropCCH()
            Get
                ' If the base class holds an Error this throws a TargetInvocationException with
                ' that error inside; otherwise, if the call was cancelled, it throws
                ' InvalidOperationException. Running it before the cast means a failed call
                ' reports its real fault instead of a cast or index error.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing, and an element of another type throws
                ' InvalidCastException. A Nothing array throws NullReferenceException, and an
                ' empty one throws IndexOutOfRangeException.
                Return CType(Me.results(0),CropCCH())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose payload is a WaterDistrict array; the same check-then-cast
    ''' flow as the other classes applies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWaterDistrictsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the payload untyped; the WaterDistrict typing appears only when Result casts it.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The three trailing arguments are kept by AsyncCompletedEventArgs and are exposed there
        ''' as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As WaterDistrict()
            Get
                ' Error takes precedence over Cancelled, so a call that both failed and was
                ' cancelled surfaces the error.
                Me.RaiseExceptionIfNecessary
                ' If results holds one array of three WaterDistrict items, every read returns that
                ' same three-item array object, not a new array each time.
                Return CType(Me.results(0),WaterDistrict())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose payload is a County array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetColoradoCountiesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' UserState lets a handler tell apart several overlapping calls that raise the same
        ''' completion event.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As County()
            Get
                ' Throws rather than returning Nothing on failure, so a Nothing result here means
                ' the call succeeded and element 0 itself was Nothing.
                Me.RaiseExceptionIfNecessary
                ' An element that is a County() passes through unchanged; any other array element
                ' type throws InvalidCastException.
                Return CType(Me.results(0),County())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a CropCCH array, the same element type as
    ''' GetCropsAllCompletedEventArgs, so one crop-handling routine can consume either Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropsAllFreeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array for the lifetime of this object, so the payload stays reachable
            ' while any handler holds the arguments.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CropCCH()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast targets CropCCH() exactly; an array of a different element type is
                ' rejected at run time.
                Return CType(Me.results(0),CropCCH())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose payload is a CropKBC array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropBcCoeffsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CropKBC()
            Get
                ' Reading Result on a cancelled call raises InvalidOperationException even though
                ' no Error is set.
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be a CropKBC array or Nothing; anything else throws here rather
                ' than when the arguments were built.
                Return CType(Me.results(0),CropKBC())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a Structure array; the square brackets let the keyword
    ''' Structure serve as a type name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureList_WDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Passing cancelled as True with a Nothing exception still makes Result throw, because
        ''' cancellation alone triggers the base check.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As [Structure]()
            Get
                Me.RaiseExceptionIfNecessary
                ' The bracketed type in the cast must match the Result type exactly; without the
                ' brackets the keyword would not parse as a type.
                Return CType(Me.results(0),[Structure]())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a Structure array, the same result type as the other
    ''' Structure list classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureList_StructNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As [Structure]()
            Get
                ' Calling this guard again on every read keeps repeated reads consistent, since a
                ' failed call throws each time.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),[Structure]())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a Structure array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureList_WDIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As [Structure]()
            Get
                ' With Error set, the thrown exception wraps it, so handlers that catch around
                ' Result should look at InnerException for the original fault.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),[Structure]())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a Structure array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureList_WDID_rangeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As [Structure]()
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty Structure array in element 0 is returned as an empty array and is not
                ' turned into Nothing.
                Return CType(Me.results(0),[Structure]())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a Structure array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureList_CountyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Only the reference is taken; the constructor checks neither the length nor the
            ' element types, so problems show up at the first Result read.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As [Structure]()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),[Structure]())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a ClimateStation array, a result type it shares with six
    ''' other classes here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_WDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClimateStation()
            Get
                ' Throwing here means a handler that ignores Error cannot mistake a failed call
                ' for an empty ClimateStation list.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a ClimateStation array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_DivCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast performs no conversion of items; each element keeps the object identity
                ' it had in the stored array.
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose Result is typed as a ClimateStation array despite the singular name,
    ''' so callers take items from the array rather than one object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStation_IDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                ' A zero-length array in element 0 comes back as a zero-length array, so callers
                ' must check Length before indexing the Result.
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a ClimateStation array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_LikeIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in element 0 passes the cast and returns Nothing, so callers should test
                ' for Nothing before iterating.
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a ClimateStation array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_HUCCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClimateStation()
            Get
                ' Guard first, then cast; swapping the order would let a failed call surface as a
                ' cast or index error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a ClimateStation array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_CountyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                ' Because the same array reference is returned each time, altering its elements in
                ' one handler is visible to other readers of this object.
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a ClimateStation array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationList_StationNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ClimateStation()
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 only; a second element in results would never be seen through this
                ' property.
                Return CType(Me.results(0),ClimateStation())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a MonthlyPrecip array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationPrecipCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As MonthlyPrecip()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the MonthlyPrecip array as stored; no ordering or filtering of items
                ' takes place here.
                Return CType(Me.results(0),MonthlyPrecip())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a MonthlyTemp array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationTempCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As MonthlyTemp()
            Get
                Me.RaiseExceptionIfNecessary
                ' MonthlyTemp() is distinct from MonthlyPrecip(), so storing one payload in the
                ' other class's arguments fails at this cast.
                Return CType(Me.results(0),MonthlyTemp())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a FrostDate array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStationFrostDatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As FrostDate()
            Get
                Me.RaiseExceptionIfNecessary
                ' A FrostDate array arrives unchanged; any interpretation of the dates is left to
                ' the caller.
                Return CType(Me.results(0),FrostDate())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a CropIrrigationSummary array, a result type shared by four
    ''' classes here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropIrrigationSummary_WDIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CropIrrigationSummary()
            Get
                Me.RaiseExceptionIfNecessary
                ' Reads index 0 without a bounds check, so an empty results array throws
                ' IndexOutOfRangeException here.
                Return CType(Me.results(0),CropIrrigationSummary())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a CropIrrigationSummary array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropIrrigationSummary_WDIDYearCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CropIrrigationSummary()
            Get
                ' Because Error is checked before Cancelled, a handler catching
                ' TargetInvocationException sees failures, and one catching
                ' InvalidOperationException sees cancellations.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CropIrrigationSummary())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a CropIrrigationSummary array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropIrrigationSummary_WDIDRangeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CropIrrigationSummary()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casting to CropIrrigationSummary() checks only the array's element type, not the
                ' contents of any item.
                Return CType(Me.results(0),CropIrrigationSummary())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a CropIrrigationSummary array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCropIrrigationSummary_WDIDYearRangeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CropIrrigationSummary()
            Get
                Me.RaiseExceptionIfNecessary
                ' Yields the same array object on every read; copy it before sorting if other
                ' handlers share these arguments.
                Return CType(Me.results(0),CropIrrigationSummary())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a StructureDiversionsTS array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureDiversionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StructureDiversionsTS()
            Get
                Me.RaiseExceptionIfNecessary
                ' A StructureDiversionsTS array is returned as is, with its items in the order
                ' they were stored.
                Return CType(Me.results(0),StructureDiversionsTS())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a StructureDiversionsTS array, the same type that
    ''' GetStructureDiversionsCompletedEventArgs returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureMeasTypeDiversionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StructureDiversionsTS()
            Get
                Me.RaiseExceptionIfNecessary
                ' Both diversion classes cast to StructureDiversionsTS(), so their Results can be
                ' merged or handled by the same code.
                Return CType(Me.results(0),StructureDiversionsTS())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose payload is a StructureMeasurementType array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetStructureMeasurementTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StructureMeasurementType()
            Get
                Me.RaiseExceptionIfNecessary
                ' An element that is not a StructureMeasurementType array throws
                ' InvalidCastException here.
                Return CType(Me.results(0),StructureMeasurementType())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose Result is a single ErrorCodes object rather than an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetErrorCodesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ErrorCodes
            Get
                Me.RaiseExceptionIfNecessary
                ' Single-object cast: an ErrorCodes instance, or a type derived from it, passes,
                ' Nothing returns Nothing, and any other object throws InvalidCastException.
                Return CType(Me.results(0),ErrorCodes)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose Result is a String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetErrorDescriptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' With Option Strict Off, CType from Object to String converts at run time, so a
                ' boxed number in element 0 comes back as its text instead of throwing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose Result is a String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetErrorTypeDescriptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in element 0 returns Nothing, not an empty string, so callers should
                ' test for Nothing before using string members.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose Result is a single DbVersion object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetDbVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DbVersion
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the stored DbVersion directly; the type has no array wrapper, so no
                ' element selection is needed after this cast.
                Return CType(Me.results(0),DbVersion)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data whose Result is a single Login object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StateCuLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Login
            Get
                ' A failed or cancelled call throws here, so a Login result is seen only when the
                ' base class reports neither an error nor a cancellation.
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be a Login or Nothing; a Nothing result passes through and is
                ' returned as Nothing.
                Return CType(Me.results(0),Login)
            End Get
        End Property
    End Class
    
End Namespace

Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace us.co.state.zalmenex.www
    
    ''' <summary>
    ''' Proxy for the StateCU SOAP service. Each remote operation appears three ways: a blocking
    ''' function, a pair of ...Async subs, and a ...Completed event. The string passed to Invoke or
    ''' InvokeAsync must equal the name of the blocking function in this class. The base protocol
    ''' uses that name to find the function and read its SOAP attributes and parameter list. The
    ''' names sent on the wire come from those attributes, so they can differ from the function
    ''' name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="StateCUSoap", [Namespace]:="http://www.zalmenex.state.co.us/")>  _
    Public Class StateCU
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Sent as a SOAP request header by each operation whose attributes name
        ''' HbAuthenticationHeaderValue. Operations without that attribute never send it, whatever
        ''' it holds.
        ''' </summary>
        Private hbAuthenticationHeaderValueField As HbAuthenticationHeader
        
        ''' <summary>
        ''' Filled from the response, never sent: every operation that names this header declares
        ''' Direction Out. There is one field per instance, so after several calls it holds whatever
        ''' the most recent response wrote, not the value for a particular call.
        ''' </summary>
        Private hbStatusHeaderValueField As HbStatusHeader
        
        ''' <summary>
        ''' Completion callbacks handed to InvokeAsync, one per operation. Each is created the first
        ''' time its async method runs and then reused for the life of the instance, so repeated
        ''' calls do not allocate a new delegate.
        ''' </summary>
        Private GetCropsAllOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set by the first GetWaterDistrictsAsync call to OnGetWaterDistrictsOperationCompleted.
        ''' It stays Nothing on an instance that only ever uses the blocking GetWaterDistricts.
        ''' </summary>
        Private GetWaterDistrictsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetColoradoCountiesAsync. Once it is assigned, every later start of that
        ''' operation hands InvokeAsync this same delegate.
        ''' </summary>
        Private GetColoradoCountiesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Kept apart from the GetCropsAll callback, so a finished GetCropsAllFreeAsync raises only
        ''' GetCropsAllFreeCompleted, even though both operations return CropCCH arrays.
        ''' </summary>
        Private GetCropsAllFreeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Routes a finished GetCropBcCoeffsAsync call to OnGetCropBcCoeffsOperationCompleted,
        ''' which raises GetCropBcCoeffsCompleted.
        ''' </summary>
        Private GetCropBcCoeffsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Only the callback is kept here, not the district number. A handler that needs to know
        ''' which wd a result belongs to must carry it in userState.
        ''' </summary>
        Private GetStructureList_WDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Shared by every pending GetStructureList_StructNameAsync call on this instance. Those
        ''' calls are told apart only by their userState objects.
        ''' </summary>
        Private GetStructureList_StructNameOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the WDID search started by GetStructureList_WDIDAsync.
        ''' </summary>
        Private GetStructureList_WDIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStructureList_WDID_rangeAsync. The start and end values of a finished
        ''' range call are not kept anywhere in this class.
        ''' </summary>
        Private GetStructureList_WDID_rangeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStructureList_CountyAsync. It is separate from the one for
        ''' GetStationList_CountyAsync, although both calls send a county string.
        ''' </summary>
        Private GetStructureList_CountyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStationList_WDAsync. That call takes a district number, like
        ''' GetStructureList_WDAsync, but returns climate stations.
        ''' </summary>
        Private GetStationList_WDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStationList_DivAsync, whose single argument travels as the wdiv element.
        ''' </summary>
        Private GetStationList_DivOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStation_IDAsync. Its handler receives an array even for this single-ID
        ''' lookup.
        ''' </summary>
        Private GetStation_IDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the partial-ID station search started by GetStationList_LikeIDAsync.
        ''' </summary>
        Private GetStationList_LikeIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStationList_HUCAsync.
        ''' </summary>
        Private GetStationList_HUCOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStationList_CountyAsync, the station counterpart of the structure county
        ''' search.
        ''' </summary>
        Private GetStationList_CountyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStationList_StationNameAsync, the four-argument station name search.
        ''' </summary>
        Private GetStationList_StationNameOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStationPrecipAsync. The station ID and year range of a finished call are
        ''' not stored with it.
        ''' </summary>
        Private GetStationPrecipOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStationTempAsync, which has the same three-integer shape as the
        ''' precipitation call.
        ''' </summary>
        Private GetStationTempOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStationFrostDatesAsync.
        ''' </summary>
        Private GetStationFrostDatesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Named after the .NET function, not after the GetCropIrrigationSummary_Recent wire name.
        ''' Member names in this class follow the function names, never the wire names.
        ''' </summary>
        Private GetCropIrrigationSummary_WDIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetCropIrrigationSummary_WDIDYearAsync, an operation the server knows as
        ''' GetCropIrrigationSummary_Year.
        ''' </summary>
        Private GetCropIrrigationSummary_WDIDYearOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetCropIrrigationSummary_WDIDRangeAsync, which is sent on the wire as
        ''' GetCropIrrigationSummary_RecentRange.
        ''' </summary>
        Private GetCropIrrigationSummary_WDIDRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetCropIrrigationSummary_WDIDYearRangeAsync, which is sent on the wire as
        ''' GetCropIrrigationSummary_YearRange.
        ''' </summary>
        Private GetCropIrrigationSummary_WDIDYearRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStructureDiversionsAsync.
        ''' </summary>
        Private GetStructureDiversionsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStructureMeasTypeDiversionsAsync, whose wire name is
        ''' GetStructureMeasurementDiversions.
        ''' </summary>
        Private GetStructureMeasTypeDiversionsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStructureMeasurementTypesAsync.
        ''' </summary>
        Private GetStructureMeasurementTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetErrorCodesAsync, one of the operations that sends no headers.
        ''' </summary>
        Private GetErrorCodesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetErrorDescriptionAsync. Its result is a single string, not an array.
        ''' </summary>
        Private GetErrorDescriptionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetErrorTypeDescriptionAsync.
        ''' </summary>
        Private GetErrorTypeDescriptionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetDbVersionAsync.
        ''' </summary>
        Private GetDbVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for StateCuLoginAsync. The user name and password given to that call are not
        ''' kept on the instance; only this delegate is.
        ''' </summary>
        Private StateCuLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials through this class, or when the
        ''' constructor found a non-local endpoint. While it is False, pointing Url away from a
        ''' localhost address turns default credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings, so the address can change without
        ''' rebuilding. Me.Url is the shadowed property, so this first assignment already runs the
        ''' setter below. The setter only resets credentials when the previous URL was a localhost
        ''' one, so it does nothing here.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs before the settings lookup. That way the protocol's own
            ' defaults are in place when the shadowed Url setter first compares the old and new
            ' addresses.
            MyBase.New
            ' My.MySettings.Default exposes this entry as a typed property. Removing it from the
            ' application settings breaks the build rather than failing at run time.
            Me.Url = My.MySettings.Default.statecui_us_co_state_zalmenex_www_StateCU
            ' A localhost endpoint on port 1024 or above gets the current Windows credentials
            ' automatically. The flag stays False so that this automatic choice is undone if Url
            ' later moves to another host. A configured value that is not an absolute URI makes
            ' this check throw, so the constructor fails.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed UseDefaultCredentials setter, which
                ' also raises useDefaultCredentialsSetExplicitly. The next line must come after it
                ' to lower the flag again.
                Me.UseDefaultCredentials = true
                ' If these two lines swapped places, the flag would end True. A later move of Url
                ' to another host would then leave default credentials switched on instead of
                ' turning them off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint, credentials stay as the base class set them. The flag is
                ' raised so that later Url changes never touch them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Authentication header for outgoing requests. Assign it before calling any operation that
        ''' carries the header, because the calls do not check it themselves.
        ''' </summary>
        Public Property HbAuthenticationHeaderValue() As HbAuthenticationHeader
            Get
                ' The base protocol reads this property through the member name given in each
                ' SoapHeaderAttribute. Renaming it would break every operation that carries the
                ' authentication header.
                Return Me.hbAuthenticationHeaderValueField
            End Get
            Set
                ' This class never assigns the field itself; only callers do, through this setter.
                ' Until they do, the field holds Nothing.
                Me.hbAuthenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Status header written back by the server for operations that declare it. Read it right
        ''' after a blocking call returns. If async calls are in flight on the same instance, the
        ''' value may already come from a different response.
        ''' </summary>
        Public Property HbStatusHeaderValue() As HbStatusHeader
            Get
                ' Found by name from the Out header attributes in the same way as the
                ' authentication header, so the property name must stay exactly as written.
                Return Me.hbStatusHeaderValueField
            End Get
            Set
                ' The base protocol writes here when a response carries the header. Callers may
                ' assign it too, but no operation sends this header out.
                Me.hbStatusHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property uses Shadows, not Overrides. Code that holds this object as a
        ''' SoapHttpClientProtocol or WebClientProtocol sets the base Url directly and skips the
        ''' credential reset below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Reading needs no special handling, because only the setter adds behaviour. A
                ' shadowed reference and a base reference therefore see the same address.
                Return MyBase.Url
            End Get
            Set
                ' Reads MyBase.Url before the assignment, so this tests the old address. Example:
                ' the old URL is on localhost port 8080, the new URL is on another host, and the
                ' flag is False. In that case default credentials are switched off. If the new URL
                ' is also on localhost, or the caller has set credentials, nothing changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written on the base property, not the shadowed one, so
                    ' useDefaultCredentialsSetExplicitly stays False. A later move back to a
                    ' localhost URL does not switch default credentials on again; only the
                    ' constructor or a caller does that.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned last so that the check above still sees the previous URL.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this, even to the value it already has, marks the credentials as chosen by the
        ''' caller. After that the Url setter never resets them. A set made through a base-type
        ''' reference bypasses this and leaves the flag unchanged.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Returns the base value, so it reflects changes made through this setter and
                ' through a base-type reference alike.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' True makes the base protocol authenticate with the current user's Windows
                ' credentials. False leaves authentication to whatever the Credentials property
                ' holds.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each ...Completed event is raised when the matching ...Async call finishes, whether it
        ''' succeeded, failed or was cancelled. Handlers run on the synchronization context captured
        ''' when the call started. In Windows Forms that is the UI thread if the call was started
        ''' from it. Server faults and transport errors arrive in the event arguments' Error value,
        ''' not as exceptions from the ...Async call.
        ''' </summary>
        Public Event GetCropsAllCompleted As GetCropsAllCompletedEventHandler
        
        ''' <summary>
        ''' Raised only after GetWaterDistrictsAsync finishes. The blocking GetWaterDistricts
        ''' returns its result directly and never raises this event.
        ''' </summary>
        Public Event GetWaterDistrictsCompleted As GetWaterDistrictsCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a GetColoradoCountiesAsync call ends. Its args are built from that call's
        ''' Results array, whose first item is the County array.
        ''' </summary>
        Public Event GetColoradoCountiesCompleted As GetColoradoCountiesCompletedEventHandler
        
        ''' <summary>
        ''' Raised for GetCropsAllFreeAsync only. A GetCropsAllAsync completion goes to
        ''' GetCropsAllCompleted instead, even though both results are CropCCH arrays.
        ''' </summary>
        Public Event GetCropsAllFreeCompleted As GetCropsAllFreeCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetCropBcCoeffsAsync ends, with the CropKBC array as the first item of the
        ''' wrapped Results.
        ''' </summary>
        Public Event GetCropBcCoeffsCompleted As GetCropBcCoeffsCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStructureList_WDAsync ends. If several district queries are in flight, it
        ''' fires once for each, in the order their responses finish.
        ''' </summary>
        Public Event GetStructureList_WDCompleted As GetStructureList_WDCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a structure name search started with GetStructureList_StructNameAsync ends.
        ''' </summary>
        Public Event GetStructureList_StructNameCompleted As GetStructureList_StructNameCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStructureList_WDIDAsync ends.
        ''' </summary>
        Public Event GetStructureList_WDIDCompleted As GetStructureList_WDIDCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStructureList_WDID_rangeAsync ends. The event, its delegate and its args
        ''' type all carry the lower-case _range suffix.
        ''' </summary>
        Public Event GetStructureList_WDID_rangeCompleted As GetStructureList_WDID_rangeCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStructureList_CountyAsync ends. The station county search has its own
        ''' event.
        ''' </summary>
        Public Event GetStructureList_CountyCompleted As GetStructureList_CountyCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStationList_WDAsync ends, carrying ClimateStation data rather than
        ''' Structure data.
        ''' </summary>
        Public Event GetStationList_WDCompleted As GetStationList_WDCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStationList_DivAsync ends.
        ''' </summary>
        Public Event GetStationList_DivCompleted As GetStationList_DivCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStation_IDAsync ends. The result it carries is an array, not one station.
        ''' </summary>
        Public Event GetStation_IDCompleted As GetStation_IDCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStationList_LikeIDAsync ends.
        ''' </summary>
        Public Event GetStationList_LikeIDCompleted As GetStationList_LikeIDCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStationList_HUCAsync ends.
        ''' </summary>
        Public Event GetStationList_HUCCompleted As GetStationList_HUCCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStationList_CountyAsync ends, with ClimateStation results.
        ''' </summary>
        Public Event GetStationList_CountyCompleted As GetStationList_CountyCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStationList_StationNameAsync ends.
        ''' </summary>
        Public Event GetStationList_StationNameCompleted As GetStationList_StationNameCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStationPrecipAsync ends. The MonthlyPrecip array is the first item of the
        ''' wrapped Results.
        ''' </summary>
        Public Event GetStationPrecipCompleted As GetStationPrecipCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStationTempAsync ends, carrying MonthlyTemp results.
        ''' </summary>
        Public Event GetStationTempCompleted As GetStationTempCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStationFrostDatesAsync ends, carrying FrostDate results.
        ''' </summary>
        Public Event GetStationFrostDatesCompleted As GetStationFrostDatesCompletedEventHandler
        
        ''' <summary>
        ''' Named after the .NET function. Handlers attach to this name even though the server calls
        ''' the operation GetCropIrrigationSummary_Recent.
        ''' </summary>
        Public Event GetCropIrrigationSummary_WDIDCompleted As GetCropIrrigationSummary_WDIDCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetCropIrrigationSummary_WDIDYearAsync ends.
        ''' </summary>
        Public Event GetCropIrrigationSummary_WDIDYearCompleted As GetCropIrrigationSummary_WDIDYearCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetCropIrrigationSummary_WDIDRangeAsync ends.
        ''' </summary>
        Public Event GetCropIrrigationSummary_WDIDRangeCompleted As GetCropIrrigationSummary_WDIDRangeCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetCropIrrigationSummary_WDIDYearRangeAsync ends.
        ''' </summary>
        Public Event GetCropIrrigationSummary_WDIDYearRangeCompleted As GetCropIrrigationSummary_WDIDYearRangeCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStructureDiversionsAsync ends, carrying StructureDiversionsTS results.
        ''' </summary>
        Public Event GetStructureDiversionsCompleted As GetStructureDiversionsCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStructureMeasTypeDiversionsAsync ends. It carries the same
        ''' StructureDiversionsTS type as GetStructureDiversionsCompleted but has its own args type.
        ''' </summary>
        Public Event GetStructureMeasTypeDiversionsCompleted As GetStructureMeasTypeDiversionsCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetStructureMeasurementTypesAsync ends.
        ''' </summary>
        Public Event GetStructureMeasurementTypesCompleted As GetStructureMeasurementTypesCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetErrorCodesAsync ends. The result is one ErrorCodes object, not an array.
        ''' </summary>
        Public Event GetErrorCodesCompleted As GetErrorCodesCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetErrorDescriptionAsync ends. The result is a string.
        ''' </summary>
        Public Event GetErrorDescriptionCompleted As GetErrorDescriptionCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetErrorTypeDescriptionAsync ends.
        ''' </summary>
        Public Event GetErrorTypeDescriptionCompleted As GetErrorTypeDescriptionCompletedEventHandler
        
        ''' <summary>
        ''' Raised when GetDbVersionAsync ends, with a single DbVersion result.
        ''' </summary>
        Public Event GetDbVersionCompleted As GetDbVersionCompletedEventHandler
        
        ''' <summary>
        ''' Raised when StateCuLoginAsync ends, with the Login object as the first item of the
        ''' wrapped Results.
        ''' </summary>
        Public Event StateCuLoginCompleted As StateCuLoginCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call that sends the authentication header and reads the status header. New
        ''' Object(-1) {} is an empty argument array because the operation takes no parameters.
        ''' Server faults come back from Invoke as SoapException, and transport failures as
        ''' WebException.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropsAll", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropsAll() As CropCCH()
            ' results(0) is the return value; the cast assumes the response deserialized to a
            ' CropCCH array.
            Dim results() As Object = Me.Invoke("GetCropsAll", New Object(-1) {})
            ' When results(0) is Nothing, CType returns Nothing instead of throwing, so callers
            ' should check for Nothing as well as for an empty array. A result of another type
            ' throws InvalidCastException here.
            Return CType(results(0),CropCCH())
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState. An instance allows only one pending call per
        ''' userState value, and Nothing counts as a value across all operations. Starting a second
        ''' call with the same state before the first completes throws an ArgumentException. For
        ''' overlapping calls, use the userState overload with a distinct object per call.
        ''' </summary>
        Public Overloads Sub GetCropsAllAsync()
            Me.GetCropsAllAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is started. The result reaches the caller only through
        ''' GetCropsAllCompleted.
        ''' </summary>
        Public Overloads Sub GetCropsAllAsync(ByVal userState As Object)
            If (Me.GetCropsAllOperationCompleted Is Nothing) Then
                ' AddressOf Me binds the private handler to this instance. The completion
                ' therefore always comes back to the StateCU object that started the call.
                Me.GetCropsAllOperationCompleted = AddressOf Me.OnGetCropsAllOperationCompleted
            End If
            ' InvokeAsync looks up GetCropsAll by this name and reads its SOAP attributes, just as
            ' Invoke does, then returns without waiting. The callback runs once the response has
            ' been read or the call has failed.
            Me.InvokeAsync("GetCropsAll", New Object(-1) {}, Me.GetCropsAllOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once the call finishes. If no handler is attached, the result and any error are
        ''' dropped without notice, so attach handlers before starting the call. The same pattern
        ''' holds for every On...OperationCompleted below.
        ''' </summary>
        Private Sub OnGetCropsAllOperationCompleted(ByVal arg As Object)
            ' VB keeps the handlers of an event in a hidden field named after the event with Event
            ' appended. Nothing there means no handler is attached, and the method returns without
            ' building any args.
            If (Not (Me.GetCropsAllCompletedEvent) Is Nothing) Then
                ' The base class posts an InvokeCompletedEventArgs as the callback state. This
                ' cast unpacks it and would throw if any other object were passed.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged, so the handler
                ' gets back the very userState object given to GetCropsAllAsync.
                RaiseEvent GetCropsAllCompleted(Me, New GetCropsAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the authentication header and reads the status header, with no parameters. Returns
        ''' the full WaterDistrict list in one response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetWaterDistricts", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWaterDistricts() As WaterDistrict()
            ' Invoke blocks the calling thread until the response arrives or the base protocol's
            ' Timeout runs out. Called from the UI thread, the window cannot respond in the
            ' meantime.
            Dim results() As Object = Me.Invoke("GetWaterDistricts", New Object(-1) {})
            ' Only results(0) is read, because the function declares no ByRef parameters. Without
            ' them, the response's single value is the return value.
            Return CType(results(0),WaterDistrict())
        End Function
        
        Public Overloads Sub GetWaterDistrictsAsync()
            Me.GetWaterDistrictsAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState given here is what GetWaterDistrictsCompleted hands back, and it is also
        ''' what CancelAsync needs to stop this call.
        ''' </summary>
        Public Overloads Sub GetWaterDistrictsAsync(ByVal userState As Object)
            If (Me.GetWaterDistrictsOperationCompleted Is Nothing) Then
                Me.GetWaterDistrictsOperationCompleted = AddressOf Me.OnGetWaterDistrictsOperationCompleted
            End If
            ' The array lists arguments in the order of GetWaterDistricts' parameters. That
            ' function takes none, so the array is empty.
            Me.InvokeAsync("GetWaterDistricts", New Object(-1) {}, Me.GetWaterDistrictsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the base class, never by code in this class, with the args for one finished
        ''' GetWaterDistrictsAsync call.
        ''' </summary>
        Private Sub OnGetWaterDistrictsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWaterDistrictsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A cancelled or failed call also reaches this point, so handlers should test
                ' Cancelled and Error before using the result.
                RaiseEvent GetWaterDistrictsCompleted(Me, New GetWaterDistrictsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Attribute order does not matter. This call carries the same two headers as
        ''' GetWaterDistricts and takes no parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetColoradoCounties", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetColoradoCounties() As County()
            ' Blocking call. The authentication header goes out with the request, and any status
            ' header in the reply is written to HbStatusHeaderValue before Invoke returns.
            Dim results() As Object = Me.Invoke("GetColoradoCounties", New Object(-1) {})
            ' Gives a County array, or Nothing when results(0) is Nothing. A result of another
            ' type throws InvalidCastException.
            Return CType(results(0),County())
        End Function
        
        Public Overloads Sub GetColoradoCountiesAsync()
            Me.GetColoradoCountiesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' userState identifies this call to CancelAsync and comes back inside
        ''' GetColoradoCountiesCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub GetColoradoCountiesAsync(ByVal userState As Object)
            If (Me.GetColoradoCountiesOperationCompleted Is Nothing) Then
                Me.GetColoradoCountiesOperationCompleted = AddressOf Me.OnGetColoradoCountiesOperationCompleted
            End If
            ' Returns before the request completes. The result can only arrive through
            ' OnGetColoradoCountiesOperationCompleted.
            Me.InvokeAsync("GetColoradoCounties", New Object(-1) {}, Me.GetColoradoCountiesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetColoradoCountiesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetColoradoCountiesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetColoradoCountiesCompleted(Me, New GetColoradoCountiesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has no header attributes. It sends no authentication header and does not update
        ''' HbStatusHeaderValue, unlike GetCropsAll, which returns the same CropCCH type with both
        ''' headers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropsAllFree", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropsAllFree() As CropCCH()
            ' No header attribute applies. Whatever HbAuthenticationHeaderValue holds has no
            ' effect on this request, and HbStatusHeaderValue keeps what an earlier call left
            ' there.
            Dim results() As Object = Me.Invoke("GetCropsAllFree", New Object(-1) {})
            ' Same CropCCH array type as GetCropsAll, so code written for one result can take the
            ' other.
            Return CType(results(0),CropCCH())
        End Function
        
        Public Overloads Sub GetCropsAllFreeAsync()
            Me.GetCropsAllFreeAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' A fresh object as userState lets this call run alongside a pending GetCropsAllAsync that
        ''' was started with a different state.
        ''' </summary>
        Public Overloads Sub GetCropsAllFreeAsync(ByVal userState As Object)
            If (Me.GetCropsAllFreeOperationCompleted Is Nothing) Then
                Me.GetCropsAllFreeOperationCompleted = AddressOf Me.OnGetCropsAllFreeOperationCompleted
            End If
            Me.InvokeAsync("GetCropsAllFree", New Object(-1) {}, Me.GetCropsAllFreeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropsAllFreeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropsAllFreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropsAllFreeCompleted(Me, New GetCropsAllFreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Carries both headers. Returns CropKBC rather than CropCCH, so results from this call and
        ''' from GetCropsAll cannot be used interchangeably.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropBcCoeffs", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function GetCropBcCoeffs() As CropKBC()
            ' Both headers apply. The authentication header is sent and the status header is read
            ' back, as for GetCropsAll.
            Dim results() As Object = Me.Invoke("GetCropBcCoeffs", New Object(-1) {})
            ' Cast to CropKBC(), so the result cannot be assigned to a CropCCH array variable.
            Return CType(results(0),CropKBC())
        End Function
        
        Public Overloads Sub GetCropBcCoeffsAsync()
            Me.GetCropBcCoeffsAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback setup and userState rules as the other async starts. Only the
        ''' operation name and the callback field differ.
        ''' </summary>
        Public Overloads Sub GetCropBcCoeffsAsync(ByVal userState As Object)
            If (Me.GetCropBcCoeffsOperationCompleted Is Nothing) Then
                Me.GetCropBcCoeffsOperationCompleted = AddressOf Me.OnGetCropBcCoeffsOperationCompleted
            End If
            Me.InvokeAsync("GetCropBcCoeffs", New Object(-1) {}, Me.GetCropBcCoeffsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropBcCoeffsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropBcCoeffsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args wrap the same four values as every other completion here; only the args
                ' type differs per operation.
                RaiseEvent GetCropBcCoeffsCompleted(Me, New GetCropBcCoeffsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' With wrapped literal style, parameter names become request element names. Here the name
        ''' is wd in lower case, while GetStructureList_StructName uses WD, so renaming either
        ''' parameter changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_WD", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetStructureList_WD(ByVal wd As Integer) As [Structure]()
            ' The integer is sent as given; this class does no range check.
            Dim results() As Object = Me.Invoke("GetStructureList_WD", New Object() {wd})
            ' Structure is written in brackets because it is a VB keyword. The brackets are not
            ' part of the type's name.
            Return CType(results(0),[Structure]())
        End Function
        
        ''' <summary>
        ''' The wd value is boxed into the argument array and reaches the server as the element
        ''' named wd, as in the blocking call.
        ''' </summary>
        Public Overloads Sub GetStructureList_WDAsync(ByVal wd As Integer)
            Me.GetStructureList_WDAsync(wd, Nothing)
        End Sub
        
        Public Overloads Sub GetStructureList_WDAsync(ByVal wd As Integer, ByVal userState As Object)
            If (Me.GetStructureList_WDOperationCompleted Is Nothing) Then
                Me.GetStructureList_WDOperationCompleted = AddressOf Me.OnGetStructureList_WDOperationCompleted
            End If
            ' Only the blocking function's parameter list shapes the request. The array must
            ' therefore hold wd exactly as GetStructureList_WD would pass it.
            Me.InvokeAsync("GetStructureList_WD", New Object() {wd}, Me.GetStructureList_WDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_WDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_WDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_WDCompleted(Me, New GetStructureList_WDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends Div, WD, StructureName and MatchStyle as four request elements with both headers,
        ''' and returns a Structure array. None of the values is checked here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_StructName", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStructureList_StructName(ByVal Div As Integer, ByVal WD As Integer, ByVal StructureName As String, ByVal MatchStyle As Integer) As [Structure]()
            ' Invoke pairs these values with the function's parameters by position, so the array
            ' must keep the order Div, WD, StructureName, MatchStyle. MatchStyle is passed through
            ' untouched, and the server decides what each value means.
            Dim results() As Object = Me.Invoke("GetStructureList_StructName", New Object() {Div, WD, StructureName, MatchStyle})
            ' Several matches come back as several elements. This code neither sorts nor filters
            ' them.
            Return CType(results(0),[Structure]())
        End Function
        
        Public Overloads Sub GetStructureList_StructNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StructureName As String, ByVal MatchStyle As Integer)
            Me.GetStructureList_StructNameAsync(Div, WD, StructureName, MatchStyle, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same four values as the blocking call, in the same order, plus userState as
        ''' the last argument.
        ''' </summary>
        Public Overloads Sub GetStructureList_StructNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StructureName As String, ByVal MatchStyle As Integer, ByVal userState As Object)
            If (Me.GetStructureList_StructNameOperationCompleted Is Nothing) Then
                Me.GetStructureList_StructNameOperationCompleted = AddressOf Me.OnGetStructureList_StructNameOperationCompleted
            End If
            Me.InvokeAsync("GetStructureList_StructName", New Object() {Div, WD, StructureName, MatchStyle}, Me.GetStructureList_StructNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_StructNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_StructNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_StructNameCompleted(Me, New GetStructureList_StructNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' wdidStart is sent as a string element named wdidStart and is interpreted by the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_WDID", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function GetStructureList_WDID(ByVal wdidStart As String) As [Structure]()
            ' The string goes out unchanged, with no trimming or padding. Any formatting the
            ' server expects must be applied by the caller.
            Dim results() As Object = Me.Invoke("GetStructureList_WDID", New Object() {wdidStart})
            ' Gives a Structure array, or Nothing if the response carried no value.
            Return CType(results(0),[Structure]())
        End Function
        
        Public Overloads Sub GetStructureList_WDIDAsync(ByVal wdidStart As String)
            Me.GetStructureList_WDIDAsync(wdidStart, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is both the cancel key and the value returned in
        ''' GetStructureList_WDIDCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub GetStructureList_WDIDAsync(ByVal wdidStart As String, ByVal userState As Object)
            If (Me.GetStructureList_WDIDOperationCompleted Is Nothing) Then
                Me.GetStructureList_WDIDOperationCompleted = AddressOf Me.OnGetStructureList_WDIDOperationCompleted
            End If
            Me.InvokeAsync("GetStructureList_WDID", New Object() {wdidStart}, Me.GetStructureList_WDIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_WDIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_WDIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_WDIDCompleted(Me, New GetStructureList_WDIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends wdidStart and wdidEnd as two string elements with both headers, and returns a
        ''' Structure array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_WDID_range", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetStructureList_WDID_range(ByVal wdidStart As String, ByVal wdidEnd As String) As [Structure]()
            ' The start value goes first and the end value second; this class does not check that
            ' they are in order.
            Dim results() As Object = Me.Invoke("GetStructureList_WDID_range", New Object() {wdidStart, wdidEnd})
            ' When nothing matches, the caller gets whatever the response holds: an empty array,
            ' or Nothing if results(0) is Nothing.
            Return CType(results(0),[Structure]())
        End Function
        
        Public Overloads Sub GetStructureList_WDID_rangeAsync(ByVal wdidStart As String, ByVal wdidEnd As String)
            Me.GetStructureList_WDID_rangeAsync(wdidStart, wdidEnd, Nothing)
        End Sub
        
        Public Overloads Sub GetStructureList_WDID_rangeAsync(ByVal wdidStart As String, ByVal wdidEnd As String, ByVal userState As Object)
            If (Me.GetStructureList_WDID_rangeOperationCompleted Is Nothing) Then
                Me.GetStructureList_WDID_rangeOperationCompleted = AddressOf Me.OnGetStructureList_WDID_rangeOperationCompleted
            End If
            ' Argument order must match the blocking call, start first and end second.
            Me.InvokeAsync("GetStructureList_WDID_range", New Object() {wdidStart, wdidEnd}, Me.GetStructureList_WDID_rangeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_WDID_rangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_WDID_rangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_WDID_rangeCompleted(Me, New GetStructureList_WDID_rangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The county is sent as a string element named county. GetStationList_County uses the same
        ''' element name but returns ClimateStation rather than Structure.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureList_County", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function GetStructureList_County(ByVal county As String) As [Structure]()
            ' county is passed exactly as typed. No change of case and no lookup against
            ' GetColoradoCounties is done here.
            Dim results() As Object = Me.Invoke("GetStructureList_County", New Object() {county})
            ' Cast to Structure(), while the station county search casts the same kind of request
            ' to ClimateStation().
            Return CType(results(0),[Structure]())
        End Function
        
        Public Overloads Sub GetStructureList_CountyAsync(ByVal county As String)
            Me.GetStructureList_CountyAsync(county, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the county query with a caller-chosen state. Reusing a state object that is still
        ''' pending on this instance throws.
        ''' </summary>
        Public Overloads Sub GetStructureList_CountyAsync(ByVal county As String, ByVal userState As Object)
            If (Me.GetStructureList_CountyOperationCompleted Is Nothing) Then
                Me.GetStructureList_CountyOperationCompleted = AddressOf Me.OnGetStructureList_CountyOperationCompleted
            End If
            Me.InvokeAsync("GetStructureList_County", New Object() {county}, Me.GetStructureList_CountyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureList_CountyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureList_CountyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureList_CountyCompleted(Me, New GetStructureList_CountyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns climate stations filtered by an integer water district, with both headers
        ''' attached.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_WD", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function GetStationList_WD(ByVal wd As Integer) As ClimateStation()
            ' Takes the same integer district and sends the same element name, wd, as
            ' GetStructureList_WD, but the result is cast to ClimateStation().
            Dim results() As Object = Me.Invoke("GetStationList_WD", New Object() {wd})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_WDAsync(ByVal wd As Integer)
            Me.GetStationList_WDAsync(wd, Nothing)
        End Sub
        
        ''' <summary>
        ''' The result of this start reaches the caller only through GetStationList_WDCompleted.
        ''' </summary>
        Public Overloads Sub GetStationList_WDAsync(ByVal wd As Integer, ByVal userState As Object)
            If (Me.GetStationList_WDOperationCompleted Is Nothing) Then
                Me.GetStationList_WDOperationCompleted = AddressOf Me.OnGetStationList_WDOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_WD", New Object() {wd}, Me.GetStationList_WDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_WDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_WDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_WDCompleted(Me, New GetStationList_WDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The function name ends in _Div, but the parameter, and so the request element, is named
        ''' wdiv. Keep that name if the parameter is renamed, or the server will not see the value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_Div", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetStationList_Div(ByVal wdiv As Integer) As ClimateStation()
            ' The boxed wdiv value is the only argument, and its element name comes from this
            ' function's parameter name.
            Dim results() As Object = Me.Invoke("GetStationList_Div", New Object() {wdiv})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_DivAsync(ByVal wdiv As Integer)
            Me.GetStationList_DivAsync(wdiv, Nothing)
        End Sub
        
        Public Overloads Sub GetStationList_DivAsync(ByVal wdiv As Integer, ByVal userState As Object)
            If (Me.GetStationList_DivOperationCompleted Is Nothing) Then
                Me.GetStationList_DivOperationCompleted = AddressOf Me.OnGetStationList_DivOperationCompleted
            End If
            ' The parameter names of the async overloads never reach the wire. InvokeAsync takes
            ' element names from the blocking GetStationList_Div.
            Me.InvokeAsync("GetStationList_Div", New Object() {wdiv}, Me.GetStationList_DivOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_DivOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_DivCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_DivCompleted(Me, New GetStationList_DivCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an array even though the lookup is by a single ID. Callers should expect zero or
        ''' several elements, not exactly one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStation_ID", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function GetStation_ID(ByVal stationId As String) As ClimateStation()
            ' stationId is a String here, while GetStationPrecip, GetStationTemp and
            ' GetStationFrostDates take Integer IDs. This class does no conversion between the
            ' two.
            Dim results() As Object = Me.Invoke("GetStation_ID", New Object() {stationId})
            ' Gives a ClimateStation array, possibly empty, or Nothing if the response had no
            ' value.
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStation_IDAsync(ByVal stationId As String)
            Me.GetStation_IDAsync(stationId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the single-ID lookup. The userState rules are the same as for every other async
        ''' start here.
        ''' </summary>
        Public Overloads Sub GetStation_IDAsync(ByVal stationId As String, ByVal userState As Object)
            If (Me.GetStation_IDOperationCompleted Is Nothing) Then
                Me.GetStation_IDOperationCompleted = AddressOf Me.OnGetStation_IDOperationCompleted
            End If
            Me.InvokeAsync("GetStation_ID", New Object() {stationId}, Me.GetStation_IDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStation_IDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStation_IDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStation_IDCompleted(Me, New GetStation_IDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' stationIdPartial is sent as it stands; matching is done by the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_LikeID", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetStationList_LikeID(ByVal stationIdPartial As String) As ClimateStation()
            ' Sent as the element stationIdPartial. Any pattern characters stay in the string
            ' exactly as the caller wrote them.
            Dim results() As Object = Me.Invoke("GetStationList_LikeID", New Object() {stationIdPartial})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_LikeIDAsync(ByVal stationIdPartial As String)
            Me.GetStationList_LikeIDAsync(stationIdPartial, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the partial-ID search. Its completion raises
        ''' GetStationList_LikeIDCompleted.
        ''' </summary>
        Public Overloads Sub GetStationList_LikeIDAsync(ByVal stationIdPartial As String, ByVal userState As Object)
            If (Me.GetStationList_LikeIDOperationCompleted Is Nothing) Then
                Me.GetStationList_LikeIDOperationCompleted = AddressOf Me.OnGetStationList_LikeIDOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_LikeID", New Object() {stationIdPartial}, Me.GetStationList_LikeIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_LikeIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_LikeIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_LikeIDCompleted(Me, New GetStationList_LikeIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The HUC code is passed as a string element named huc.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_HUC", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_HUC(ByVal huc As String) As ClimateStation()
            ' Because huc is a String, a code with leading zeros keeps them; an Integer parameter
            ' would drop them.
            Dim results() As Object = Me.Invoke("GetStationList_HUC", New Object() {huc})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_HUCAsync(ByVal huc As String)
            Me.GetStationList_HUCAsync(huc, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the HUC query, using the same huc element as the blocking call.
        ''' </summary>
        Public Overloads Sub GetStationList_HUCAsync(ByVal huc As String, ByVal userState As Object)
            If (Me.GetStationList_HUCOperationCompleted Is Nothing) Then
                Me.GetStationList_HUCOperationCompleted = AddressOf Me.OnGetStationList_HUCOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_HUC", New Object() {huc}, Me.GetStationList_HUCOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_HUCOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_HUCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_HUCCompleted(Me, New GetStationList_HUCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The county is sent as a string and returns ClimateStation entries, with both headers
        ''' attached.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_County", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetStationList_County(ByVal county As String) As ClimateStation()
            ' Uses the same county element as GetStructureList_County, but casts the result to
            ' ClimateStation() instead of Structure().
            Dim results() As Object = Me.Invoke("GetStationList_County", New Object() {county})
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_CountyAsync(ByVal county As String)
            Me.GetStationList_CountyAsync(county, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async station county query. Its completion goes to GetStationList_CountyCompleted, not
        ''' to the structure county event.
        ''' </summary>
        Public Overloads Sub GetStationList_CountyAsync(ByVal county As String, ByVal userState As Object)
            If (Me.GetStationList_CountyOperationCompleted Is Nothing) Then
                Me.GetStationList_CountyOperationCompleted = AddressOf Me.OnGetStationList_CountyOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_County", New Object() {county}, Me.GetStationList_CountyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_CountyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_CountyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_CountyCompleted(Me, New GetStationList_CountyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Station counterpart of GetStructureList_StructName: both headers, four request elements
        ''' Div, WD, StationName and MatchStyle, and a ClimateStation array back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationList_StationName", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationList_StationName(ByVal Div As Integer, ByVal WD As Integer, ByVal StationName As String, ByVal MatchStyle As Integer) As ClimateStation()
            ' Same positional rule as the structure name search: Div, WD, StationName, MatchStyle
            ' must stay in this order in the array.
            Dim results() As Object = Me.Invoke("GetStationList_StationName", New Object() {Div, WD, StationName, MatchStyle})
            ' Gives a ClimateStation array, or Nothing if the response had no value.
            Return CType(results(0),ClimateStation())
        End Function
        
        Public Overloads Sub GetStationList_StationNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StationName As String, ByVal MatchStyle As Integer)
            Me.GetStationList_StationNameAsync(Div, WD, StationName, MatchStyle, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the four search values plus userState, in the same order as the blocking call.
        ''' </summary>
        Public Overloads Sub GetStationList_StationNameAsync(ByVal Div As Integer, ByVal WD As Integer, ByVal StationName As String, ByVal MatchStyle As Integer, ByVal userState As Object)
            If (Me.GetStationList_StationNameOperationCompleted Is Nothing) Then
                Me.GetStationList_StationNameOperationCompleted = AddressOf Me.OnGetStationList_StationNameOperationCompleted
            End If
            Me.InvokeAsync("GetStationList_StationName", New Object() {Div, WD, StationName, MatchStyle}, Me.GetStationList_StationNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationList_StationNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationList_StationNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationList_StationNameCompleted(Me, New GetStationList_StationNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The station ID and both calendar years are integers, sent in the order precipId,
        ''' calYearStart, calYearEnd. Nothing here checks that the start year is not after the end
        ''' year.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationPrecip", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetStationPrecip(ByVal precipId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer) As MonthlyPrecip()
            Dim results() As Object = Me.Invoke("GetStationPrecip", New Object() {precipId, calYearStart, calYearEnd})
            ' Returns MonthlyPrecip entries. How many come back for the requested years is decided
            ' by the server, not here.
            Return CType(results(0),MonthlyPrecip())
        End Function
        
        Public Overloads Sub GetStationPrecipAsync(ByVal precipId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer)
            Me.GetStationPrecipAsync(precipId, calYearStart, calYearEnd, Nothing)
        End Sub
        
        ''' <summary>
        ''' Three integers plus userState. The years go out in the order given, exactly as in the
        ''' blocking call.
        ''' </summary>
        Public Overloads Sub GetStationPrecipAsync(ByVal precipId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer, ByVal userState As Object)
            If (Me.GetStationPrecipOperationCompleted Is Nothing) Then
                Me.GetStationPrecipOperationCompleted = AddressOf Me.OnGetStationPrecipOperationCompleted
            End If
            Me.InvokeAsync("GetStationPrecip", New Object() {precipId, calYearStart, calYearEnd}, Me.GetStationPrecipOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationPrecipOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationPrecipCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationPrecipCompleted(Me, New GetStationPrecipCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as GetStationPrecip, but the first parameter is meanTempId, and the request
        ''' element carries that name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationTemp", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStationTemp(ByVal meanTempId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer) As MonthlyTemp()
            ' Boxed as meanTempId, calYearStart, calYearEnd. That order must match the parameter
            ' list of GetStationTemp.
            Dim results() As Object = Me.Invoke("GetStationTemp", New Object() {meanTempId, calYearStart, calYearEnd})
            Return CType(results(0),MonthlyTemp())
        End Function
        
        Public Overloads Sub GetStationTempAsync(ByVal meanTempId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer)
            Me.GetStationTempAsync(meanTempId, calYearStart, calYearEnd, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async temperature query. Its completion raises GetStationTempCompleted with the
        ''' MonthlyTemp result.
        ''' </summary>
        Public Overloads Sub GetStationTempAsync(ByVal meanTempId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer, ByVal userState As Object)
            If (Me.GetStationTempOperationCompleted Is Nothing) Then
                Me.GetStationTempOperationCompleted = AddressOf Me.OnGetStationTempOperationCompleted
            End If
            Me.InvokeAsync("GetStationTemp", New Object() {meanTempId, calYearStart, calYearEnd}, Me.GetStationTempOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationTempOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationTempCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationTempCompleted(Me, New GetStationTempCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape again, with frostDatesId as the first element. Returns FrostDate entries
        ''' instead of monthly values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStationFrostDates", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetStationFrostDates(ByVal frostDatesId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer) As FrostDate()
            ' Boxed as frostDatesId, calYearStart, calYearEnd. Swapping the two years would still
            ' compile and be sent as given.
            Dim results() As Object = Me.Invoke("GetStationFrostDates", New Object() {frostDatesId, calYearStart, calYearEnd})
            Return CType(results(0),FrostDate())
        End Function
        
        Public Overloads Sub GetStationFrostDatesAsync(ByVal frostDatesId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer)
            Me.GetStationFrostDatesAsync(frostDatesId, calYearStart, calYearEnd, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async frost-date query, whose result arrives through GetStationFrostDatesCompleted.
        ''' </summary>
        Public Overloads Sub GetStationFrostDatesAsync(ByVal frostDatesId As Integer, ByVal calYearStart As Integer, ByVal calYearEnd As Integer, ByVal userState As Object)
            If (Me.GetStationFrostDatesOperationCompleted Is Nothing) Then
                Me.GetStationFrostDatesOperationCompleted = AddressOf Me.OnGetStationFrostDatesOperationCompleted
            End If
            Me.InvokeAsync("GetStationFrostDates", New Object() {frostDatesId, calYearStart, calYearEnd}, Me.GetStationFrostDatesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStationFrostDatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStationFrostDatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStationFrostDatesCompleted(Me, New GetStationFrostDatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' On the wire this operation is GetCropIrrigationSummary_Recent. The SOAP action, the
        ''' request and response element names, and the result array element all use that name. The
        ''' function is still called GetCropIrrigationSummary_WDID, so Invoke below must use that
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_Recent", RequestElementName:="GetCropIrrigationSummary_Recent", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_RecentResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetCropIrrigationSummary_WDID(ByVal wdid As String) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_RecentResult")> CropIrrigationSummary()
            ' Must stay equal to this function's name. Changing it to the wire name makes Invoke
            ' fail to find the method.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDID", New Object() {wdid})
            ' The XmlArrayAttribute on the return type names the response element the array is
            ' read from. It must agree with what the server sends.
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDAsync(ByVal wdid As String)
            Me.GetCropIrrigationSummary_WDIDAsync(wdid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the same single wdid element under the GetCropIrrigationSummary_Recent wrapper as
        ''' the blocking call.
        ''' </summary>
        Public Overloads Sub GetCropIrrigationSummary_WDIDAsync(ByVal wdid As String, ByVal userState As Object)
            If (Me.GetCropIrrigationSummary_WDIDOperationCompleted Is Nothing) Then
                Me.GetCropIrrigationSummary_WDIDOperationCompleted = AddressOf Me.OnGetCropIrrigationSummary_WDIDOperationCompleted
            End If
            ' InvokeAsync also takes the .NET name. The wire names come from the attributes on
            ' GetCropIrrigationSummary_WDID.
            Me.InvokeAsync("GetCropIrrigationSummary_WDID", New Object() {wdid}, Me.GetCropIrrigationSummary_WDIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropIrrigationSummary_WDIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropIrrigationSummary_WDIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropIrrigationSummary_WDIDCompleted(Me, New GetCropIrrigationSummary_WDIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent as GetCropIrrigationSummary_Year with a result element of
        ''' GetCropIrrigationSummary_YearResult. The .NET name adds WDID, and only that name belongs
        ''' in Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_Year", RequestElementName:="GetCropIrrigationSummary_Year", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_YearResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetCropIrrigationSummary_WDIDYear(ByVal wdid As String, ByVal calYear As Integer) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_YearResult")> CropIrrigationSummary()
            ' wdid is the first argument and calYear the second, matching the parameter order.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDIDYear", New Object() {wdid, calYear})
            ' Same CropIrrigationSummary array type as the other three summary calls, so one
            ' result handler can serve all four.
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDYearAsync(ByVal wdid As String, ByVal calYear As Integer)
            Me.GetCropIrrigationSummary_WDIDYearAsync(wdid, calYear, Nothing)
        End Sub
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDYearAsync(ByVal wdid As String, ByVal calYear As Integer, ByVal userState As Object)
            If (Me.GetCropIrrigationSummary_WDIDYearOperationCompleted Is Nothing) Then
                Me.GetCropIrrigationSummary_WDIDYearOperationCompleted = AddressOf Me.OnGetCropIrrigationSummary_WDIDYearOperationCompleted
            End If
            ' Uses the same .NET name and the same wdid, calYear order as the blocking call.
            Me.InvokeAsync("GetCropIrrigationSummary_WDIDYear", New Object() {wdid, calYear}, Me.GetCropIrrigationSummary_WDIDYearOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropIrrigationSummary_WDIDYearOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropIrrigationSummary_WDIDYearCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropIrrigationSummary_WDIDYearCompleted(Me, New GetCropIrrigationSummary_WDIDYearCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent as GetCropIrrigationSummary_RecentRange. numberOfYears is an integer sent as given,
        ''' with no lower bound checked here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_RecentRange", RequestElementName:="GetCropIrrigationSummary_RecentRange", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_RecentRangeResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function GetCropIrrigationSummary_WDIDRange(ByVal wdid As String, ByVal numberOfYears As Integer) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_RecentRangeResult")> CropIrrigationSummary()
            ' numberOfYears follows wdid. Its request element carries that parameter name inside
            ' the GetCropIrrigationSummary_RecentRange wrapper.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDIDRange", New Object() {wdid, numberOfYears})
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDRangeAsync(ByVal wdid As String, ByVal numberOfYears As Integer)
            Me.GetCropIrrigationSummary_WDIDRangeAsync(wdid, numberOfYears, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the range summary, with the element names taken from
        ''' GetCropIrrigationSummary_WDIDRange.
        ''' </summary>
        Public Overloads Sub GetCropIrrigationSummary_WDIDRangeAsync(ByVal wdid As String, ByVal numberOfYears As Integer, ByVal userState As Object)
            If (Me.GetCropIrrigationSummary_WDIDRangeOperationCompleted Is Nothing) Then
                Me.GetCropIrrigationSummary_WDIDRangeOperationCompleted = AddressOf Me.OnGetCropIrrigationSummary_WDIDRangeOperationCompleted
            End If
            Me.InvokeAsync("GetCropIrrigationSummary_WDIDRange", New Object() {wdid, numberOfYears}, Me.GetCropIrrigationSummary_WDIDRangeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropIrrigationSummary_WDIDRangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropIrrigationSummary_WDIDRangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropIrrigationSummary_WDIDRangeCompleted(Me, New GetCropIrrigationSummary_WDIDRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent as GetCropIrrigationSummary_YearRange. This call combines a calendar year with a
        ''' number of years, and both are sent as integers in that order after wdid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetCropIrrigationSummary_YearRange", RequestElementName:="GetCropIrrigationSummary_YearRange", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetCropIrrigationSummary_YearRangeResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCropIrrigationSummary_WDIDYearRange(ByVal wdid As String, ByVal calYear As Integer, ByVal numberOfYears As Integer) As <System.Xml.Serialization.XmlArrayAttribute("GetCropIrrigationSummary_YearRangeResult")> CropIrrigationSummary()
            ' Three values in the order wdid, calYear, numberOfYears. Swapping the two integers
            ' would compile and still send, with their meanings exchanged.
            Dim results() As Object = Me.Invoke("GetCropIrrigationSummary_WDIDYearRange", New Object() {wdid, calYear, numberOfYears})
            Return CType(results(0),CropIrrigationSummary())
        End Function
        
        Public Overloads Sub GetCropIrrigationSummary_WDIDYearRangeAsync(ByVal wdid As String, ByVal calYear As Integer, ByVal numberOfYears As Integer)
            Me.GetCropIrrigationSummary_WDIDYearRangeAsync(wdid, calYear, numberOfYears, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the year-range summary. Its completion raises
        ''' GetCropIrrigationSummary_WDIDYearRangeCompleted.
        ''' </summary>
        Public Overloads Sub GetCropIrrigationSummary_WDIDYearRangeAsync(ByVal wdid As String, ByVal calYear As Integer, ByVal numberOfYears As Integer, ByVal userState As Object)
            If (Me.GetCropIrrigationSummary_WDIDYearRangeOperationCompleted Is Nothing) Then
                Me.GetCropIrrigationSummary_WDIDYearRangeOperationCompleted = AddressOf Me.OnGetCropIrrigationSummary_WDIDYearRangeOperationCompleted
            End If
            Me.InvokeAsync("GetCropIrrigationSummary_WDIDYearRange", New Object() {wdid, calYear, numberOfYears}, Me.GetCropIrrigationSummary_WDIDYearRangeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCropIrrigationSummary_WDIDYearRangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCropIrrigationSummary_WDIDYearRangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCropIrrigationSummary_WDIDYearRangeCompleted(Me, New GetCropIrrigationSummary_WDIDYearRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns StructureDiversionsTS entries for one wdid, with both headers attached.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureDiversions", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function GetStructureDiversions(ByVal wdid As String) As StructureDiversionsTS()
            ' wdid is the single request element, and the reply is a StructureDiversionsTS array.
            Dim results() As Object = Me.Invoke("GetStructureDiversions", New Object() {wdid})
            Return CType(results(0),StructureDiversionsTS())
        End Function
        
        Public Overloads Sub GetStructureDiversionsAsync(ByVal wdid As String)
            Me.GetStructureDiversionsAsync(wdid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async diversion query for one wdid, using the same element name as the blocking call.
        ''' </summary>
        Public Overloads Sub GetStructureDiversionsAsync(ByVal wdid As String, ByVal userState As Object)
            If (Me.GetStructureDiversionsOperationCompleted Is Nothing) Then
                Me.GetStructureDiversionsOperationCompleted = AddressOf Me.OnGetStructureDiversionsOperationCompleted
            End If
            Me.InvokeAsync("GetStructureDiversions", New Object() {wdid}, Me.GetStructureDiversionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureDiversionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureDiversionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureDiversionsCompleted(Me, New GetStructureDiversionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sent as GetStructureMeasurementDiversions, while the function is called
        ''' GetStructureMeasTypeDiversions. Invoke below must keep the function name, and the result
        ''' array element keeps the wire name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureMeasurementDiversions", RequestElementName:="GetStructureMeasurementDiversions", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseElementName:="GetStructureMeasurementDiversionsResponse", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetStructureMeasTypeDiversions(ByVal measurementNumber As Integer, ByVal measurementType As String) As <System.Xml.Serialization.XmlArrayAttribute("GetStructureMeasurementDiversionsResult")> StructureDiversionsTS()
            ' measurementNumber comes before measurementType in the array, matching the parameter
            ' order.
            Dim results() As Object = Me.Invoke("GetStructureMeasTypeDiversions", New Object() {measurementNumber, measurementType})
            ' Returns the same StructureDiversionsTS array type as GetStructureDiversions, so both
            ' results can feed the same code.
            Return CType(results(0),StructureDiversionsTS())
        End Function
        
        Public Overloads Sub GetStructureMeasTypeDiversionsAsync(ByVal measurementNumber As Integer, ByVal measurementType As String)
            Me.GetStructureMeasTypeDiversionsAsync(measurementNumber, measurementType, Nothing)
        End Sub
        
        Public Overloads Sub GetStructureMeasTypeDiversionsAsync(ByVal measurementNumber As Integer, ByVal measurementType As String, ByVal userState As Object)
            If (Me.GetStructureMeasTypeDiversionsOperationCompleted Is Nothing) Then
                Me.GetStructureMeasTypeDiversionsOperationCompleted = AddressOf Me.OnGetStructureMeasTypeDiversionsOperationCompleted
            End If
            ' Passes the .NET name GetStructureMeasTypeDiversions here, not
            ' GetStructureMeasurementDiversions.
            Me.InvokeAsync("GetStructureMeasTypeDiversions", New Object() {measurementNumber, measurementType}, Me.GetStructureMeasTypeDiversionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureMeasTypeDiversionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureMeasTypeDiversionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureMeasTypeDiversionsCompleted(Me, New GetStructureMeasTypeDiversionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Lists measurement types for a wdid. The wire name GetStructureMeasurementTypes matches
        ''' the function name, so no separate element names are needed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetStructureMeasurementTypes", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue")>  _
        Public Function GetStructureMeasurementTypes(ByVal wdid As String) As StructureMeasurementType()
            ' Uses the same wdid element as GetStructureDiversions, and a StructureMeasurementType
            ' array comes back.
            Dim results() As Object = Me.Invoke("GetStructureMeasurementTypes", New Object() {wdid})
            Return CType(results(0),StructureMeasurementType())
        End Function
        
        Public Overloads Sub GetStructureMeasurementTypesAsync(ByVal wdid As String)
            Me.GetStructureMeasurementTypesAsync(wdid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form. Its completion raises GetStructureMeasurementTypesCompleted.
        ''' </summary>
        Public Overloads Sub GetStructureMeasurementTypesAsync(ByVal wdid As String, ByVal userState As Object)
            If (Me.GetStructureMeasurementTypesOperationCompleted Is Nothing) Then
                Me.GetStructureMeasurementTypesOperationCompleted = AddressOf Me.OnGetStructureMeasurementTypesOperationCompleted
            End If
            Me.InvokeAsync("GetStructureMeasurementTypes", New Object() {wdid}, Me.GetStructureMeasurementTypesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStructureMeasurementTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStructureMeasurementTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStructureMeasurementTypesCompleted(Me, New GetStructureMeasurementTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has no header attributes, so no authentication header is sent and the status header is
        ''' not updated. Returns one ErrorCodes object, not an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetErrorCodes", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetErrorCodes() As ErrorCodes
            ' No header is sent, so this request needs nothing from HbAuthenticationHeaderValue on
            ' the client side.
            Dim results() As Object = Me.Invoke("GetErrorCodes", New Object(-1) {})
            ' Cast to a single ErrorCodes object. There is no array to walk.
            Return CType(results(0),ErrorCodes)
        End Function
        
        Public Overloads Sub GetErrorCodesAsync()
            Me.GetErrorCodesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the header-free error code query.
        ''' </summary>
        Public Overloads Sub GetErrorCodesAsync(ByVal userState As Object)
            If (Me.GetErrorCodesOperationCompleted Is Nothing) Then
                Me.GetErrorCodesOperationCompleted = AddressOf Me.OnGetErrorCodesOperationCompleted
            End If
            Me.InvokeAsync("GetErrorCodes", New Object(-1) {}, Me.GetErrorCodesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetErrorCodesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetErrorCodesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetErrorCodesCompleted(Me, New GetErrorCodesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Also has no headers. The integer code is sent in an element named ErrorCode, and the
        ''' reply is cast straight to String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetErrorDescription", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetErrorDescription(ByVal ErrorCode As Integer) As String
            ' ErrorCode is boxed as the only argument and sent in the element of the same name.
            Dim results() As Object = Me.Invoke("GetErrorDescription", New Object() {ErrorCode})
            ' If the response has no value, results(0) is Nothing and the returned string is
            ' Nothing as well.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetErrorDescriptionAsync(ByVal ErrorCode As Integer)
            Me.GetErrorDescriptionAsync(ErrorCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form. Its completion carries the description string.
        ''' </summary>
        Public Overloads Sub GetErrorDescriptionAsync(ByVal ErrorCode As Integer, ByVal userState As Object)
            If (Me.GetErrorDescriptionOperationCompleted Is Nothing) Then
                Me.GetErrorDescriptionOperationCompleted = AddressOf Me.OnGetErrorDescriptionOperationCompleted
            End If
            Me.InvokeAsync("GetErrorDescription", New Object() {ErrorCode}, Me.GetErrorDescriptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetErrorDescriptionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetErrorDescriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetErrorDescriptionCompleted(Me, New GetErrorDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same form as GetErrorDescription, but keyed by error type. The element name is
        ''' ErrorTypeCode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetErrorTypeDescription", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetErrorTypeDescription(ByVal ErrorTypeCode As Integer) As String
            ' ErrorTypeCode is boxed as the only argument. As with GetErrorDescription, no header
            ' goes out.
            Dim results() As Object = Me.Invoke("GetErrorTypeDescription", New Object() {ErrorTypeCode})
            ' Gives the description string, or Nothing if the response had no value.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetErrorTypeDescriptionAsync(ByVal ErrorTypeCode As Integer)
            Me.GetErrorTypeDescriptionAsync(ErrorTypeCode, Nothing)
        End Sub
        
        Public Overloads Sub GetErrorTypeDescriptionAsync(ByVal ErrorTypeCode As Integer, ByVal userState As Object)
            If (Me.GetErrorTypeDescriptionOperationCompleted Is Nothing) Then
                Me.GetErrorTypeDescriptionOperationCompleted = AddressOf Me.OnGetErrorTypeDescriptionOperationCompleted
            End If
            Me.InvokeAsync("GetErrorTypeDescription", New Object() {ErrorTypeCode}, Me.GetErrorTypeDescriptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetErrorTypeDescriptionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetErrorTypeDescriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetErrorTypeDescriptionCompleted(Me, New GetErrorTypeDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Carries both headers and returns a single DbVersion object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("HbStatusHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("HbAuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/GetDbVersion", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDbVersion() As DbVersion
            ' This call sends the authentication header and reads the status header, unlike the
            ' header-free GetErrorCodes.
            Dim results() As Object = Me.Invoke("GetDbVersion", New Object(-1) {})
            Return CType(results(0),DbVersion)
        End Function
        
        Public Overloads Sub GetDbVersionAsync()
            Me.GetDbVersionAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the version query, raising GetDbVersionCompleted.
        ''' </summary>
        Public Overloads Sub GetDbVersionAsync(ByVal userState As Object)
            If (Me.GetDbVersionOperationCompleted Is Nothing) Then
                Me.GetDbVersionOperationCompleted = AddressOf Me.OnGetDbVersionOperationCompleted
            End If
            Me.InvokeAsync("GetDbVersion", New Object(-1) {}, Me.GetDbVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDbVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDbVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDbVersionCompleted(Me, New GetDbVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has no header attributes. HbAuthenticationHeaderValue is not sent with this call, and
        ''' HbStatusHeaderValue is not updated by it. The user name and password travel as body
        ''' elements named UserName and UserPassword. This class copies nothing from the returned
        ''' Login into the authentication header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.zalmenex.state.co.us/StateCuLogin", RequestNamespace:="http://www.zalmenex.state.co.us/", ResponseNamespace:="http://www.zalmenex.state.co.us/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StateCuLogin(ByVal UserName As String, ByVal UserPassword As String) As Login
            ' UserName and UserPassword are placed in the SOAP body in that order. This code
            ' applies nothing to them beyond XML serialization.
            Dim results() As Object = Me.Invoke("StateCuLogin", New Object() {UserName, UserPassword})
            Return CType(results(0),Login)
        End Function
        
        Public Overloads Sub StateCuLoginAsync(ByVal UserName As String, ByVal UserPassword As String)
            Me.StateCuLoginAsync(UserName, UserPassword, Nothing)
        End Sub
        
        ''' <summary>
        ''' As with the other async calls, a second pending login with the same userState on this
        ''' instance throws.
        ''' </summary>
        Public Overloads Sub StateCuLoginAsync(ByVal UserName As String, ByVal UserPassword As String, ByVal userState As Object)
            If (Me.StateCuLoginOperationCompleted Is Nothing) Then
                Me.StateCuLoginOperationCompleted = AddressOf Me.OnStateCuLoginOperationCompleted
            End If
            ' The argument array must list UserName before UserPassword, matching the blocking
            ' StateCuLogin.
            Me.InvokeAsync("StateCuLogin", New Object() {UserName, UserPassword}, Me.StateCuLoginOperationCompleted, userState)
        End Sub
        
        Private Sub OnStateCuLoginOperationCompleted(ByVal arg As Object)
            If (Not (Me.StateCuLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StateCuLoginCompleted(Me, New StateCuLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call that was started with the same userState object. Pass the same
        ''' instance used when starting the call; Nothing matches calls started without a state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' This method only forwards to the base method, so a call through a base-type
            ' reference behaves the same.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only for a localhost host, compared without regard to case, on port 1024 or above.
        ''' Example: localhost on port 8080 is True; localhost on the default HTTP port 80 is False;
        ''' any other host on port 8080 is False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string count as not local, so the credential logic treats an
            ' unset URL as remote.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw UriFormatException.
            ' That exception propagates out of the constructor and the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When the URL gives no port, Uri supplies the scheme default, such as 80 for http or
            ' 443 for https. Both are below 1024.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Handler type for GetCropsAllCompleted. sender is the StateCU instance, since RaiseEvent
    ''' passes Me, and e holds that call's result, error, cancel flag and userState.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetCropsAllCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropsAllCompletedEventArgs)
    
    ''' <summary>
    ''' Signature a handler needs to attach to GetWaterDistrictsCompleted. sender is the StateCU
    ''' that raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetWaterDistrictsCompletedEventHandler(ByVal sender As Object, ByVal e As GetWaterDistrictsCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetColoradoCountiesCompleted. e is built from the County call's Results
    ''' array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetColoradoCountiesCompletedEventHandler(ByVal sender As Object, ByVal e As GetColoradoCountiesCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetCropsAllFreeCompleted. It cannot be attached to GetCropsAllCompleted,
    ''' because the args types differ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetCropsAllFreeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropsAllFreeCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetCropBcCoeffsCompleted, whose e wraps the CropKBC result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetCropBcCoeffsCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropBcCoeffsCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStructureList_WDCompleted. The district number is not in e unless it was
    ''' passed as userState.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStructureList_WDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_WDCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStructureList_StructNameCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStructureList_StructNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_StructNameCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStructureList_WDIDCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStructureList_WDIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_WDIDCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStructureList_WDID_rangeCompleted, with the same lower-case suffix as
    ''' the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStructureList_WDID_rangeCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_WDID_rangeCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStructureList_CountyCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStructureList_CountyCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureList_CountyCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStationList_WDCompleted, whose e wraps ClimateStation results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStationList_WDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_WDCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStationList_DivCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStationList_DivCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_DivCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStation_IDCompleted. The result in e is an array even for this single-ID
    ''' lookup.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStation_IDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStation_IDCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStationList_LikeIDCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStationList_LikeIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_LikeIDCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStationList_HUCCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStationList_HUCCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_HUCCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStationList_CountyCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStationList_CountyCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_CountyCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStationList_StationNameCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStationList_StationNameCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationList_StationNameCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStationPrecipCompleted, whose e wraps the MonthlyPrecip result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStationPrecipCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationPrecipCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStationTempCompleted, whose e wraps the MonthlyTemp result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStationTempCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationTempCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStationFrostDatesCompleted, whose e wraps the FrostDate result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStationFrostDatesCompletedEventHandler(ByVal sender As Object, ByVal e As GetStationFrostDatesCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetCropIrrigationSummary_WDIDCompleted, named after the .NET function
    ''' rather than the wire name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetCropIrrigationSummary_WDIDYearCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDYearCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDYearCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetCropIrrigationSummary_WDIDRangeCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDRangeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDRangeCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetCropIrrigationSummary_WDIDYearRangeCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetCropIrrigationSummary_WDIDYearRangeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCropIrrigationSummary_WDIDYearRangeCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStructureDiversionsCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStructureDiversionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureDiversionsCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStructureMeasTypeDiversionsCompleted. It is distinct from the
    ''' GetStructureDiversions handler even though the result types match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStructureMeasTypeDiversionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureMeasTypeDiversionsCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetStructureMeasurementTypesCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetStructureMeasurementTypesCompletedEventHandler(ByVal sender As Object, ByVal e As GetStructureMeasurementTypesCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetErrorCodesCompleted, whose e wraps one ErrorCodes object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetErrorCodesCompletedEventHandler(ByVal sender As Object, ByVal e As GetErrorCodesCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetErrorDescriptionCompleted, whose e wraps a string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetErrorDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As GetErrorDescriptionCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetErrorTypeDescriptionCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetErrorTypeDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As GetErrorTypeDescriptionCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for GetDbVersionCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetDbVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetDbVersionCompletedEventArgs)
    
    ''' <summary>
    ''' Handler type for StateCuLoginCompleted. sender is the StateCU whose StateCuLoginAsync
    ''' finished.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub StateCuLoginCompletedEventHandler(ByVal sender As Object, ByVal e As StateCuLoginCompletedEventArgs)
    
End Namespace

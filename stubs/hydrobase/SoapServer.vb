' Stand-in for the remote database web service (SOAP 1.1, document/literal, with a sign-in) that the
' scenario wizard and its preview forms query: a small HTTP server on 127.0.0.1 that reads each
' request envelope, checks the session header, runs the operation on the data files and writes the
' answer with the program's own data classes (Reference.vb), so names and types match its proxy.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports us.co.state.zalmenex.www

Namespace HydroBaseStandIn

    Public Module SoapServer

        Public Const NS As String = "http://www.zalmenex.state.co.us/"
        Private Const SoapNS As String = "http://schemas.xmlsoap.org/soap/envelope/"

        Private data As HydroBaseData
        Private ReadOnly serializers As New Dictionary(Of String, XmlSerializer)

        ''' <summary>
        ''' Live sessions: the user number each was given to and when it ends.
        ''' </summary>
        Private ReadOnly sessions As New Dictionary(Of Guid, KeyValuePair(Of Integer, Date))

        ''' <summary>
        ''' HydroBaseStandIn.exe port [data folder]; the data folder defaults to data/ beside the
        ''' program. Serves until the process is stopped.
        ''' </summary>
        Public Sub Main(ByVal args() As String)

            Dim port As Integer
            Dim folder As String

            If args.Length < 1 OrElse Not Integer.TryParse(args(0), port) Then
                Console.Error.WriteLine("usage: mono HydroBaseStandIn.exe <port> [<data folder>]")
                Environment.Exit(2)
            End If
            If args.Length > 1 Then
                folder = args(1)
            Else
                folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
            End If
            data = New HydroBaseData(folder)

            Dim listener As New HttpListener
            listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            listener.Start()
            Console.WriteLine("HydroBase stand-in on http://127.0.0.1:" & port & "/ with data from " & folder)

            Do
                Dim context As HttpListenerContext = listener.GetContext()
                Try
                    Answer(context)
                Catch ex As Exception
                    Console.Error.WriteLine("request failed: " & ex.ToString())
                    Try
                        WriteFault(context, "soap:Server", ex.Message)
                    Catch
                        context.Response.Abort()
                    End Try
                End Try
            Loop

        End Sub

        ''' <summary>
        ''' One request: the operation is the first element of the Body; its parameters are its
        ''' children, by name. Every operation but the sign-in needs a live session.
        ''' </summary>
        Private Sub Answer(ByVal context As HttpListenerContext)

            Dim request As New XmlDocument
            Dim body, operation, header As XmlElement
            Dim manager As XmlNamespaceManager
            Dim result As Object
            Dim resultType As Type

            Try
                Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
                    request.LoadXml(reader.ReadToEnd())
                End Using
                manager = New XmlNamespaceManager(request.NameTable)
                manager.AddNamespace("soap", SoapNS)
                manager.AddNamespace("hb", NS)
                body = request.SelectSingleNode("/soap:Envelope/soap:Body", manager)
                operation = body.SelectSingleNode("*", manager)
                header = request.SelectSingleNode("/soap:Envelope/soap:Header/hb:HbAuthenticationHeader", manager)
            Catch ex As Exception
                WriteFault(context, "soap:Client", "The request is not a SOAP 1.1 envelope.")
                Return
            End Try

            If operation.LocalName = "StateCuLogin" Then
                result = SignIn(Parameter(operation, "UserName"), Parameter(operation, "UserPassword"))
                WriteResult(context, operation.LocalName, result, GetType(Login))
                Return
            End If

            Dim user As Integer = SessionUser(header)
            If user = 0 Then
                Console.WriteLine(operation.LocalName & ": refused, no live session")
                WriteFault(context, "soap:Client", "Authentication failed: the request carries no live session (sign in with StateCuLogin first).")
                Return
            End If

            Select Case operation.LocalName
                Case "GetColoradoCounties"
                    result = data.Counties()
                Case "GetWaterDistricts"
                    result = data.WaterDistricts()
                Case "GetStation_ID"
                    result = data.Stations(Function(s) String.Equals(s("station_id"), Trim(Parameter(operation, "stationId")), StringComparison.OrdinalIgnoreCase))
                Case "GetStationList_County"
                    result = data.Stations(Function(s) String.Equals(s("county"), Trim(Parameter(operation, "county")), StringComparison.OrdinalIgnoreCase))
                Case "GetStationList_Div"
                    result = data.Stations(Function(s) CInt(s("div")) = IntParameter(operation, "wdiv"))
                Case "GetStationList_WD"
                    result = data.Stations(Function(s) CInt(s("wd")) = IntParameter(operation, "wd"))
                Case "GetStationList_StationName"
                    result = data.Stations(Function(s) InArea(s, operation) AndAlso NameMatches(s("name"), operation, "StationName"))
                Case "GetStationList_LikeID"
                    result = data.Stations(Function(s) Contains(s("station_id"), Parameter(operation, "stationIdPartial")))
                Case "GetStationPrecip"
                    result = data.Precipitation(IntParameter(operation, "precipId"), IntParameter(operation, "calYearStart"), IntParameter(operation, "calYearEnd"))
                Case "GetStationTemp"
                    result = data.Temperature(IntParameter(operation, "meanTempId"), IntParameter(operation, "calYearStart"), IntParameter(operation, "calYearEnd"))
                Case "GetStationFrostDates"
                    result = data.FrostDates(IntParameter(operation, "frostDatesId"), IntParameter(operation, "calYearStart"), IntParameter(operation, "calYearEnd"))
                Case "GetStructureList_County"
                    result = data.Structures(Function(s) String.Equals(s("county"), Trim(Parameter(operation, "county")), StringComparison.OrdinalIgnoreCase))
                Case "GetStructureList_WD"
                    result = data.Structures(Function(s) CInt(s("wd")) = IntParameter(operation, "wd"))
                Case "GetStructureList_StructName"
                    result = data.Structures(Function(s) InArea(s, operation) AndAlso NameMatches(s("name"), operation, "StructureName"))
                Case "GetStructureList_WDID"
                    result = data.Structures(Function(s) s("wdid").StartsWith(Trim(Parameter(operation, "wdidStart"))) AndAlso Trim(Parameter(operation, "wdidStart")) <> "")
                Case "GetStructureMeasurementTypes"
                    result = data.MeasurementTypes(Trim(Parameter(operation, "wdid")))
                Case "GetStructureMeasurementDiversions"
                    result = data.MeasurementDiversions(IntParameter(operation, "measurementNumber"), Trim(Parameter(operation, "measurementType")))
                Case "GetStructureDiversions"
                    result = data.DivTotalDiversions(Trim(Parameter(operation, "wdid")))
                Case "GetCropIrrigationSummary_Recent"
                    result = data.CropIrrigation(Trim(Parameter(operation, "wdid")), 0)
                Case "GetCropIrrigationSummary_Year"
                    result = data.CropIrrigation(Trim(Parameter(operation, "wdid")), IntParameter(operation, "calYear"))
                Case "GetCropsAll"
                    result = data.CropCharacteristics()
                Case "GetCropBcCoeffs"
                    result = data.CropCoefficients()
                Case Else
                    WriteFault(context, "soap:Client", "The stand-in does not answer the operation " & operation.LocalName & ".")
                    Return
            End Select

            resultType = result.GetType()
            ' The list searches' callers test for Nothing: an empty list leaves the result out.
            If operation.LocalName.StartsWith("GetStationList_") OrElse operation.LocalName.StartsWith("GetStructureList_") _
                OrElse operation.LocalName = "GetStructureMeasurementTypes" Then
                If CType(result, Array).Length = 0 Then result = Nothing
            End If
            WriteResult(context, operation.LocalName, result, resultType)

        End Sub

        ''' <summary>
        ''' A session for a user and password found in the users file; anyone else gets a Login with
        ''' session duration 0, user 0, an empty session and an error.
        ''' </summary>
        Private Function SignIn(ByVal userName As String, ByVal password As String) As Login

            Dim answer As New Login
            Dim user As Dictionary(Of String, String) = data.User(userName, password)

            If user Is Nothing Then
                answer.sessionId = Guid.Empty
                answer.userNum = 0
                answer.sessionDuration = 0
                answer.error = New [Error]
                answer.error.errorCode = 1
                answer.error.errorType = "Authentication"
                answer.error.errorMessage = "Unknown user name or wrong password."
                answer.error.exceptionDescription = ""
                Console.WriteLine("StateCuLogin: refused " & userName)
            Else
                answer.sessionId = Guid.NewGuid()
                answer.userNum = CInt(user("user_num"))
                answer.sessionDuration = CDbl(Val(user("session_minutes")))
                SyncLock sessions
                    sessions(answer.sessionId) = New KeyValuePair(Of Integer, Date)(answer.userNum, Date.Now.AddMinutes(answer.sessionDuration))
                End SyncLock
                Console.WriteLine("StateCuLogin: " & userName & " signed in, session of " & answer.sessionDuration & " minutes")
            End If
            Return answer

        End Function

        ''' <summary>
        ''' The user of a live session named by the header (its user number must match), else 0.
        ''' </summary>
        Private Function SessionUser(ByVal header As XmlElement) As Integer

            Dim session As Guid
            Dim entry As KeyValuePair(Of Integer, Date)

            If header Is Nothing Then Return 0
            If Not Guid.TryParse(Parameter(header, "SessionID"), session) Then Return 0
            SyncLock sessions
                If Not sessions.TryGetValue(session, entry) Then Return 0
                If entry.Value < Date.Now Then
                    sessions.Remove(session)
                    Return 0
                End If
            End SyncLock
            If entry.Key <> IntParameter(header, "UserNum") Then Return 0
            Return entry.Key

        End Function

        ''' <summary>
        ''' Div and WD 0 mean any division or district.
        ''' </summary>
        Private Function InArea(ByVal row As Dictionary(Of String, String), ByVal operation As XmlElement) As Boolean
            Dim div As Integer = IntParameter(operation, "Div")
            Dim wd As Integer = IntParameter(operation, "WD")
            Return (div = 0 OrElse CInt(row("div")) = div) AndAlso (wd = 0 OrElse CInt(row("wd")) = wd)
        End Function

        ''' <summary>
        ''' As the program asks (MatchStyle 3): the name contains the text, in any case; "" and "*"
        ''' match every name.
        ''' </summary>
        Private Function NameMatches(ByVal name As String, ByVal operation As XmlElement, ByVal parameterName As String) As Boolean
            Dim text As String = Trim(Parameter(operation, parameterName))
            Return text = "" OrElse text = "*" OrElse Contains(name, text)
        End Function

        Private Function Contains(ByVal value As String, ByVal part As String) As Boolean
            Return value.IndexOf(Trim(part), StringComparison.OrdinalIgnoreCase) >= 0
        End Function

        Private Function Parameter(ByVal element As XmlElement, ByVal name As String) As String
            For Each child As XmlNode In element.ChildNodes
                If child.LocalName = name Then Return child.InnerText
            Next
            Return ""
        End Function

        Private Function IntParameter(ByVal element As XmlElement, ByVal name As String) As Integer
            Dim value As Integer
            Integer.TryParse(Parameter(element, name), value)
            Return value
        End Function

        ''' <summary>
        ''' &lt;opResponse&gt;&lt;opResult&gt;…&lt;/opResult&gt;&lt;/opResponse&gt;; a result of Nothing is
        ''' left out, which the proxy reads as Nothing.
        ''' </summary>
        Private Sub WriteResult(ByVal context As HttpListenerContext, ByVal operationName As String, ByVal result As Object, ByVal resultType As Type)

            Dim text As New StringBuilder
            Dim settings As New XmlWriterSettings With {.OmitXmlDeclaration = True}

            text.Append("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNS & """><soap:Body>")
            text.Append("<" & operationName & "Response xmlns=""" & NS & """>")
            If result IsNot Nothing Then
                Dim resultText As New StringBuilder
                Using writer As XmlWriter = XmlWriter.Create(resultText, settings)
                    Serializer(resultType, operationName & "Result").Serialize(writer, result)
                End Using
                text.Append(resultText)
            End If
            text.Append("</" & operationName & "Response></soap:Body></soap:Envelope>")

            If TypeOf result Is Array Then
                Console.WriteLine(operationName & ": " & CType(result, Array).Length & " records")
            ElseIf result Is Nothing Then
                Console.WriteLine(operationName & ": no records")
            End If
            Send(context, 200, text.ToString())

        End Sub

        Private Sub WriteFault(ByVal context As HttpListenerContext, ByVal code As String, ByVal message As String)
            Send(context, 500, "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNS & """><soap:Body><soap:Fault>" &
                "<faultcode>" & code & "</faultcode><faultstring>" & System.Security.SecurityElement.Escape(message) & "</faultstring></soap:Fault></soap:Body></soap:Envelope>")
        End Sub

        Private Sub Send(ByVal context As HttpListenerContext, ByVal status As Integer, ByVal text As String)
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(text)
            context.Response.StatusCode = status
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.OutputStream.Close()
        End Sub

        ''' <summary>
        ''' One serializer per result type and element name (each one builds code, so they are kept).
        ''' </summary>
        Private Function Serializer(ByVal resultType As Type, ByVal rootName As String) As XmlSerializer
            Dim key As String = resultType.FullName & " " & rootName
            If Not serializers.ContainsKey(key) Then
                serializers(key) = New XmlSerializer(resultType, New XmlRootAttribute(rootName) With {.Namespace = NS})
            End If
            Return serializers(key)
        End Function

    End Module

End Namespace

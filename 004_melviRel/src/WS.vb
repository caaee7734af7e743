''' <summary>
''' Builds configured SOAP proxies for the application's web services and keeps the connection state
''' they share. Each factory method creates a new proxy and passes it through InternalSetup, which
''' sets the user agent and rewrites the URL to the host from GetHost. When PerformAuth finds a
''' username in the registry, InternalSetup also turns on Basic credentials. The nested
''' SoapCookieHttpClientProtocol stores the last Set-Cookie from any reply in one shared Cookie and
''' sends it on later requests until it expires. Credentials are read from the registry once and
''' cached in shared fields until ClearConnectionInfo resets them.
''' </summary>
Public Class WS

    ''' <summary>
    ''' Base for the proxies passed to InternalSetup. The cookie it sends and refreshes is the
    ''' shared cookieObject of WS, so every proxy instance reuses one server session.
    ''' </summary>
    Public Class SoapCookieHttpClientProtocol
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Const REQUESTHEADER_SESSIONCOOKIE As String = "Cookie"
        Const RESPONSEHEADER_SESSIONCOOKIE As String = "Set-Cookie"

        ''' <summary>
        ''' Any failure shows a message box and is then rethrown, so callers get the original
        ''' exception.
        ''' </summary>
        Protected Overrides Function GetWebResponse(ByVal request As System.Net.WebRequest) As System.Net.WebResponse
            Try
                ' The cast assumes an HTTP transport; any other response type lands in the Catch
                ' just like a network error.
                Dim res As System.Net.HttpWebResponse = CType(MyBase.GetWebResponse(request), System.Net.HttpWebResponse)
                ' The cookie is captured before the response returns to the SOAP layer, so the
                ' next request from any proxy already carries it.
                ProcessResponse(res)
                Return res
            Catch ex As Exception
                MsgBox(Err.Number & "=" & Err.Description, MsgBoxStyle.Critical)
                Throw
            End Try
            Return Nothing
        End Function


        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            Dim req As System.Net.HttpWebRequest = CType(MyBase.GetWebRequest(uri), System.Net.HttpWebRequest)

            ' Only an unexpired cookie is sent; after expiry, requests go without it until a reply
            ' sets a new one.
            If Not cookieObject Is Nothing AndAlso Not cookieObject.Expired Then
                ' Overwrites any Cookie header already on the request with the stored name=value
                ' pairs.
                req.Headers(REQUESTHEADER_SESSIONCOOKIE) = cookieObject.CookieResponce
            End If

            ' PreAuthenticate is turned on by InternalSetup; building the header here puts it on
            ' every request, the first included.
            If PreAuthenticate Then
                Dim oNC As System.Net.NetworkCredential = Me.Credentials.GetCredential(uri, "Basic")
                If Not oNC Is Nothing Then
                    ' Example: user "u1" with password "p" gives "u1:p", whose UTF-8 bytes encode
                    ' to "dTE6cA==", so the header is "Basic dTE6cA==".
                    Dim str As Byte() = New System.Text.UTF8Encoding().GetBytes(oNC.UserName & ":" & oNC.Password)
                    req.Headers("Authorization") = "Basic " + Convert.ToBase64String(str)
                Else
                    ' Reached when Credentials yields nothing for this uri and "Basic"; the
                    ' request is never returned.
                    Throw New ApplicationException("No network credentials")
                End If
            End If
            Return req
        End Function

        Private Sub ProcessResponse(ByVal response As System.Net.HttpWebResponse)
            ' A reply without Set-Cookie leaves the current cookie in place.
            If Not response.Headers.Get(RESPONSEHEADER_SESSIONCOOKIE) Is Nothing Then
                ' The server's Date lets Cookie move the expiry from server clock to local clock;
                ' local time is the fallback when Date is missing or fails to parse.
                Dim ServerDate As DateTime = Now
                If Not response.Headers.Get("Date") Is Nothing Then
                    Try
                        ServerDate = DateTime.Parse(response.Headers.Get("Date"))
                    Catch ex As Exception
                        modLogging.Log.Error("Cookie Date Parse Failed '" & response.Headers.Get("Date") & "'", ex)
                    End Try
                End If
                ' Each new Set-Cookie replaces the shared cookie, whichever proxy received it.
                cookieObject = New Cookie(response.Headers.Get(RESPONSEHEADER_SESSIONCOOKIE), ServerDate)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Parsed form of one Set-Cookie header. The domain, path and expires attributes are split out,
    ''' and the remaining pairs become the text sent back in the Cookie request header.
    ''' </summary>
    Private Class Cookie
        Public ReadOnly Domain As String = Nothing
        Public ReadOnly Path As String = Nothing
        Public ReadOnly Expires As DateTime = Nothing
        Public ReadOnly CookieResponce As String

        Public ReadOnly Property Expired() As Boolean
            Get
                ' True once the local clock passes Expires; without an expires attribute, that is
                ' five hours after parsing.
                Return (DateTime.Compare(Me.Expires, Now) < 0)
            End Get
        End Property

        Public Sub New(ByVal cookie As String, ByVal serverDate As DateTime)
            ' Default lifetime, kept when the header has no expires attribute or its date fails to
            ' parse.
            Me.Expires = Now.AddHours(5)
            Dim Info As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            ' Local clock minus server clock. Example: a server Date of 10:00 with a local time of
            ' 10:02 gives +2 minutes, so a cookie expiring at 15:00 server time is treated as
            ' expiring at 15:02 local.
            Dim OffSet As TimeSpan = Now.Subtract(serverDate)
            Dim Builder As New Text.StringBuilder()
            ' A pair matches only when ';' or the end of the text follows it. In "a=1; path=/",
            ' both pairs are captured.
            For Each match As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(cookie, "([^;=]+)=([^;]*)(?:;|$)")
                If match.Groups.Count = 3 Then
                    Dim key As String = match.Groups(1).Value
                    Dim value As String = match.Groups(2).Value
                    ' Keys are matched case-insensitively after trimming leading spaces, so "
                    ' Path=/" is recognised; the Else branch stores the untrimmed key.
                    Select Case key.ToLower.TrimStart()
                        Case "domain"
                            Me.Domain = value
                        Case "path"
                            Me.Path = value
                        Case "expires"
                            Try
                                Me.Expires = DateTime.Parse(value, Info)
                                Me.Expires = Me.Expires.Add(OffSet)
                            Catch ex As Exception
                                modLogging.Log.Error("Cookie Date Parse Failed '" & value & "'", ex)
                            End Try
                        ' Every other pair, the session id included, is kept as "key=value;" with
                        ' a space added between pairs. Tokens without '=', such as HttpOnly, never
                        ' match the pattern and are dropped.
                        Case Else
                            If Builder.Length <> 0 Then Builder.Append(" ")
                            Builder.AppendFormat(Info, "{0}={1};", key, value)
                    End Select
                End If

            Next
            Me.CookieResponce = Builder.ToString

        End Sub

        ''' <summary>
        ''' Diagnostic text; Hours Left turns negative once the cookie has expired.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim Builder As New Text.StringBuilder()
            Builder.Append(Me.CookieResponce)
            Builder.Append(vbNewLine)
            Builder.Append(String.Format("Path={0}", Me.Path))
            Builder.Append(vbNewLine)
            Builder.Append(String.Format("Domain={0}", Me.Domain))
            Builder.Append(vbNewLine)
            Builder.Append(String.Format("Expires={0}", Me.Expires))
            Builder.Append(vbNewLine)
            Builder.Append(String.Format("Hours Left:{0}", Me.Expires.Subtract(Now).TotalHours))
            Builder.Append(vbNewLine)
            Return Builder.ToString
        End Function
    End Class

    ''' <summary>
    ''' While False, PerformAuth and GetHost call SystemUtil.ReadSettings before using connection
    ''' data.
    ''' </summary>
    Public Shared bHasReadSettings As Boolean = False

    ''' <summary>
    ''' Shared by every proxy through SoapCookieHttpClientProtocol; it stays Nothing until the first
    ''' reply carrying Set-Cookie.
    ''' </summary>
    Private Shared cookieObject As Cookie
    Public Shared strHost As String = Nothing
    Public Shared strHostOverride As String = Nothing
    ''' <summary>
    ''' Nothing means not yet loaded. An empty string means loaded but absent, which makes
    ''' PerformAuth return False without rereading the registry.
    ''' </summary>
    Private Shared strUsername As String = Nothing
    Private Shared strPassword As String = Nothing

    ''' <summary>
    ''' Loads the credentials from the registry key under HKEY_LOCAL_MACHINE on first use and
    ''' reports whether a username exists; later calls only test the cached value.
    ''' </summary>
    Private Shared Function PerformAuth() As Boolean
        ' read settings, if necessary (maybe print server)
        If Not bHasReadSettings Then
            SystemUtil.ReadSettings(SystemConstants.PrinterIP, SystemConstants.WHPrintingURL)
        End If

        If strUsername Is Nothing Then
            Dim rk As Native.RegistryKey = Native.Registry.LocalMachine.OpenSubKey("SOFTWARE\Welmetec\eTrack")
            ' A missing key caches empty strings so the lookup is not repeated.
            If rk Is Nothing Then
                strUsername = ""
                strPassword = ""
            Else
                strUsername = CStr(rk.GetValue("username"))
                strPassword = CStr(rk.GetValue("password"))
                rk.Close()

                ' When the username value is absent, both fields are cleared so a password is
                ' never kept without a username.
                If strUsername Is Nothing Then strUsername = "" : strPassword = ""
            End If
        End If

        If strUsername = "" Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns strHostOverride when it is non-empty, otherwise the fixed default host; strHost is
    ''' not consulted.
    ''' </summary>
    Public Shared Function GetHost() As String

        ' read settings, if necessary (maybe print server)
        If Not bHasReadSettings Then
            SystemUtil.ReadSettings(SystemConstants.PrinterIP, SystemConstants.WHPrintingURL)
        End If

        If Not String.IsNullOrEmpty(strHostOverride) Then Return strHostOverride
        Return "ws.wmsvendor.example"
    End Function

    ''' <summary>
    ''' Each factory returns a new proxy and nothing is pooled, but all proxies share the session
    ''' cookie and the cached credentials.
    ''' </summary>
    Public Shared Function AssetTracking() As WELMETEC_AssetTracking.AssetTracking
        Return InternalSetup(New WELMETEC_AssetTracking.AssetTracking())
    End Function

    Public Shared Function Client() As WELMETEC_Client.client_location
        Return InternalSetup(New WELMETEC_Client.client_location())
    End Function

    Public Shared Function Custom() As WELMETEC_Custom.custom
        Return InternalSetup(New WELMETEC_Custom.custom())
    End Function

    Public Shared Function Cycle() As WELMETEC_Cycle.cycle
        Return InternalSetup(New WELMETEC_Cycle.cycle())
    End Function

    Public Shared Function Integration() As WELMETEC_Integration.integration
        Return InternalSetup(New WELMETEC_Integration.integration())
    End Function

    Public Shared Function Metrics() As WELMETEC_Metrics.metrics
        Return InternalSetup(New WELMETEC_Metrics.metrics())
    End Function

    Public Shared Function Notification() As WELMETEC_Notification.notification
        Return InternalSetup(New WELMETEC_Notification.notification())
    End Function

    Public Shared Function Parts() As WELMETEC_Parts.parts
        Return InternalSetup(New WELMETEC_Parts.parts())

    End Function

    Public Shared Function Printing() As WELMETEC_Printing.printing

        Return InternalSetup(New WELMETEC_Printing.printing())

    End Function

    Public Shared Function Receiving() As WELMETEC_Receiving.receiving

        Return InternalSetup(New WELMETEC_Receiving.receiving())

    End Function

    Public Shared Function Shipping() As WELMETEC_Shipping.shipping

        Return InternalSetup(New WELMETEC_Shipping.shipping())

    End Function

    Public Shared Function Support() As WELMETEC_Support.support

        Return InternalSetup(New WELMETEC_Support.support())

    End Function

    Public Shared Function Transactions() As WELMETEC_Transactions.transactions

        Return InternalSetup(New WELMETEC_Transactions.transactions())

    End Function

    Public Shared Function Vendor() As WELMETEC_Vendor.vendor

        Return InternalSetup(New WELMETEC_Vendor.vendor())

    End Function


    Public Shared Function Warehouse() As WELMETEC_Warehouse.warehouse

        Return InternalSetup(New WELMETEC_Warehouse.warehouse())

    End Function


    Public Shared Function Replenishments() As WELMETEC_Replenishments.Replenishments
        Return InternalSetup(New WELMETEC_Replenishments.Replenishments())
    End Function

    Public Shared Function WorkOrder() As WELMETEC_WorkOrder.work_orders
        Return InternalSetup(New WELMETEC_WorkOrder.work_orders())
    End Function

    Public Shared Function Update() As WELMETEC_Update.Update
        Return InternalSetup(New WELMETEC_Update.Update())
    End Function

    Public Shared Function AutoComplete() As WELMETEC_AutoComplete.AutoComplete
        Return InternalSetup(New WELMETEC_AutoComplete.AutoComplete())
    End Function


    ''' <summary>
    ''' Runs the user agent, then the URL, then the credentials. Because URLReplace runs per proxy,
    ''' a host override set earlier applies to every proxy created after it.
    ''' </summary>
    Private Shared Function InternalSetup(ByVal oWS As SoapCookieHttpClientProtocol) As System.Web.Services.Protocols.SoapHttpClientProtocol
        oWS.UserAgent = SetupAgent(oWS.UserAgent)

        oWS.Url = URLReplace(oWS.Url)

        ' With no username, the proxy keeps its default credentials and sends no Basic header.
        If PerformAuth() Then
            oWS.PreAuthenticate = True
            oWS.Credentials = New System.Net.NetworkCredential(strUsername, strPassword)
        End If

        Return oWS
    End Function

    Public Shared Function URLReplace(ByVal strUrl As String) As String
        If GetHost() <> "" Then
            ' Every service URL names the host (and port) that GetHost returns, whatever host it was written with.
            URLReplace = System.Text.RegularExpressions.Regex.Replace(strUrl, "^\w+://[^/]+", "http://" & GetHost())
        Else
            URLReplace = strUrl
        End If
    End Function

    Public Shared Function URLReplaceUri(ByVal strUrl As String) As System.Uri
        ' System.Uri throws UriFormatException when the rewritten text is not an absolute URI.
        Return New System.Uri(URLReplace(strUrl))
    End Function

    ''' <summary>
    ''' Hands out the same cached credentials InternalSetup uses, for callers outside the proxies;
    ''' Nothing when no username is configured.
    ''' </summary>
    Public Shared Function GetCredentials() As System.Net.ICredentials
        If PerformAuth() Then
            Return New System.Net.NetworkCredential(strUsername, strPassword)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Resets the username and password to Nothing so the next PerformAuth rereads the registry;
    ''' the shared cookie and strHostOverride are left as they are.
    ''' </summary>
    Public Shared Sub ClearConnectionInfo()
        WS.strHost = Nothing
        WS.strUsername = Nothing
        WS.strPassword = Nothing
    End Sub


    Public Shared Function GetUsername() As String
        ' Loads the cache if needed; returns "" when no username is configured.
        PerformAuth()
        Return strUsername
    End Function


    Public Shared Function GetPassword() As String
        ' Loads the cache the same way as GetUsername before returning the password.
        PerformAuth()
        Return strPassword
    End Function

    Public Shared Function SetupAgent(ByVal ag As String) As String
        Try
            ' Example: "Agent (a; b)" becomes "Agent (a; b;username=u1)". Any failure, such as a
            ' missing active-user row, replaces the whole agent with "UNAVAILABLE".
            Return ag.TrimEnd(")"c) & ";username=" & dsACTIVE_USER.Tables(0).Rows(0)("username") & ")"
        Catch ex As Exception
            Return "UNAVAILABLE"
        End Try
    End Function

End Class

Option Compare Text
Option Explicit On
Option Strict On

Imports System.Net
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Security
Imports System.IO
Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mWmi
Imports mSecureReaderDataAccess.srDefault
Imports mSecureReaderDataAccess.srDocument
Imports mSecureReaderDataAccess.srBenutzerkonto
Imports mSecureReaderDataAccess.srSortiment
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.srContent
Imports mSecureReaderDataAccess.srLizenz

''' <summary>
''' Acts as the client-side gateway for one switch name: it reads that switch's base URL from
''' Datas.Instances, and from it lazily builds and caches one WCF client per web service. The
''' binding is chosen by URL scheme, and each new client also resets the process-wide default proxy.
''' Online state is probed with short timeouts, and the results are cached for 30 seconds (general
''' check) or one minute (shop check), so frequent callers do not hit the network each time. Log-in
''' goes through a local license file, the account service or a credentials key. It raises
''' LogInStateChanged and LogInCompleted, and can store the credentials AES-encrypted in a
''' per-switch file. The device id sent with every log-in is built once from the Windows product
''' key, the user name and a hash of a per-machine marker file, then cached.
''' </summary>
Public Class ServiceInstance
#Region " enumns "
  ''' <summary>
  ''' Result of IsOnlineShop. _undefined (0) is the value ResetClients and SetProxySettings put
  ''' back, so a cached result of 0 means no shop check has run since the last reset.
  ''' </summary>
  Public Enum eShopOnlineState
    _undefined = 0
    ShopOnline = 1
    ShopOffline = 2
    PcOffline = 3
  End Enum
#End Region

#Region "Events"
  ''' <summary>
  ''' Raised by the WsBaseURL setter, and only when the stored URL actually changes.
  ''' </summary>
  Public Event WsBaseURL_Changed()
  ''' <summary>
  ''' Raised through RaiseLogInStateChanged, which first clears the cached admin and label flags, so
  ''' handlers that read IsAdmin get a freshly computed value.
  ''' </summary>
  Public Event LogInStateChanged(loggedIn As Boolean, switchName As String)
  ''' <summary>
  ''' Raised exactly once by every LogIn call outside design mode. The message is empty on success
  ''' and on exceptions, and holds localized text for the failure codes mapped in LogIn.
  ''' </summary>
  Public Event LogInCompleted(result As srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, message As String)
#End Region

#Region " Disposable protection "
  ''' <summary>
  ''' The switch name is the key into Datas.Instances for everything this object reads: base URL,
  ''' online state, license and paths. It is also the prefix of the credentials file name. Setting
  ''' Expect100Continue changes ServicePointManager for the whole process, not only for this
  ''' instance.
  ''' </summary>
  Public Sub New(switchName As String)
    Me._switchName = switchName
    ' Mono's client holds a POST body back for "100 Continue"; the stand-in's listener at times never reads it then and the call waits out the SendTimeout.
    ServicePointManager.Expect100Continue = False
  End Sub
#End Region

#Region " Common Properties And Methods "
  Public Sub Init()
  End Sub

  ''' <summary>
  ''' Set once by the constructor; there is no setter, so one instance always serves the same
  ''' switch.
  ''' </summary>
  Private _switchName As String = String.Empty
  Public ReadOnly Property SwitchName As String
    Get
      Return Me._switchName
    End Get
  End Property
  ''' <summary>
  ''' Normalizes the stored instance URL for use as a prefix: backslashes become slashes and a
  ''' trailing slash is added. For example, a stored value "x\svc" is returned as "x/svc/". The
  ''' client properties append names like "sr2Default.svc" directly, so the trailing slash is
  ''' required. Errors in the getter are swallowed by On Error Resume Next.
  ''' </summary>
  Public Shadows Property WsBaseURL(Optional reload As Boolean = False) As String
    Get
      On Error Resume Next
      Dim _Basis As String = Datas.Instances(Me.SwitchName).InstanceUrl.Replace("\", "/")
      If Not _Basis.EndsWith("/") Then _Basis &= "/"
      Return _Basis
    End Get
    Set(value As String)
      ' An unchanged value returns early, so no event fires and no client is dropped.
      If Datas.Instances(Me.SwitchName).InstanceUrl = value Then Return
      Datas.Instances(Me.SwitchName).InstanceUrl = value
      ' Only the cached default client is discarded here. The other cached clients are rebuilt
      ' against the new URL only after ResetClients clears them.
      If Not IsNothing(_WsDefault) Then
        _WsDefault = Nothing
      End If
      RaiseEvent WsBaseURL_Changed()
    End Set
  End Property
  ''' <summary>
  ''' Derives the shop root from the web-service base URL by removing the service folder segment.
  ''' </summary>
  Public ReadOnly Property ShopURL(Optional reload As Boolean = False) As String
    Get
      On Error Resume Next
      Dim _Basis As String = Me.WsBaseURL
      ' Both the Contains test (through ToLower) and the Replace (through CompareMethod.Text)
      ' ignore case. A base ending in "mSecure_Webservice/" loses that whole segment here, so the
      ' next line no longer finds a match.
      If _Basis.ToLower.Contains("msecure_webservice") Then _Basis = Replace(_Basis, "mSecure_Webservice/", "", 1, -1, CompareMethod.Text)
      ' Handles bases ending in "Secure_Webservice/" without the leading "m". The result always
      ' ends with a slash, so a base with no service folder is returned unchanged.
      If _Basis.ToLower.Contains("secure_webservice") Then _Basis = Replace(_Basis, "Secure_Webservice/", "", 1, -1, CompareMethod.Text)
      If Not _Basis.EndsWith("/") Then _Basis &= "/"
      Return _Basis
    End Get
  End Property
#End Region

#Region " Webservice REFERENCES "
  Private _WsBenutzerkonto As Isr2BenutzerkontoClient = Nothing
  ''' <summary>
  ''' Account service client, created on first read and reused until ResetClients clears it. LogIn
  ''' uses it to check username/password or a credentials key.
  ''' </summary>
  Public ReadOnly Property wsBenutzerkonto As Isr2BenutzerkontoClient
    Get
      ' Every client property follows the same pattern: build once from WsBaseURL plus the .svc
      ' file name, lift the object-graph limit, then reset the process proxy.
      If IsNothing(_WsBenutzerkonto) Then
        Dim endpoint As New EndpointAddress(WsBaseURL & "sr2Benutzerkonto.svc")
        ' An https address uses the BasicHttpsBinding with transport security. Any other scheme
        ' uses the WSHttpBinding with security off. A fresh binding object is built on each read
        ' of the binding property.
        If endpoint.Uri.Scheme.ToLower = "https" Then
          _WsBenutzerkonto = New Isr2BenutzerkontoClient(BindingBasicHttps, endpoint)
        Else
          _WsBenutzerkonto = New Isr2BenutzerkontoClient(BindingWsHttp, endpoint)
        End If

        ' Lifts MaxItemsInObjectGraph on every operation, so large result lists are not rejected
        ' by the serializer.
        UpdateMaxItemsBehavior(_WsBenutzerkonto.Endpoint, maxItems:=Integer.MaxValue)
        ' ResetProxy writes WebRequest.DefaultWebProxy from the current proxy settings, so proxy
        ' changes take effect whenever a client is created.
        Me.ResetProxy()
      End If
      Return _WsBenutzerkonto
    End Get
  End Property

  Private _WsContent As Isr2ContentClient = Nothing
  ''' <summary>
  ''' Content service client, lazily built and cached like the other clients.
  ''' </summary>
  Public ReadOnly Property wsContent As Isr2ContentClient
    Get
      If IsNothing(_WsContent) Then
        Dim endpoint As New EndpointAddress(WsBaseURL & "sr2Content.svc")
        If endpoint.Uri.Scheme.ToLower = "https" Then
          _WsContent = New Isr2ContentClient(BindingBasicHttps, endpoint)
        Else
          _WsContent = New Isr2ContentClient(BindingWsHttp, endpoint)
        End If

        UpdateMaxItemsBehavior(_WsContent.Endpoint, maxItems:=Integer.MaxValue)
        Me.ResetProxy()
      End If
      Return _WsContent
    End Get
  End Property
  Private _WsDefault As Isr2DefaultClient = Nothing
  ''' <summary>
  ''' Default service client. Besides ResetClients, it is also dropped by the WsBaseURL setter when
  ''' the URL changes.
  ''' </summary>
  Public ReadOnly Property wsDefault As Isr2DefaultClient
    Get
      If IsNothing(_WsDefault) Then
        Dim endpoint As New EndpointAddress(WsBaseURL & "sr2Default.svc")
        If endpoint.Uri.Scheme.ToLower = "https" Then
          _WsDefault = New Isr2DefaultClient(BindingBasicHttps, endpoint)
        Else
          _WsDefault = New Isr2DefaultClient(BindingWsHttp, endpoint)
        End If

        UpdateMaxItemsBehavior(_WsDefault.Endpoint, maxItems:=Integer.MaxValue)
        Me.ResetProxy()
      End If
      Return _WsDefault
    End Get
  End Property
  Private _WsDocument As Isr2DokumentClient = Nothing
  ''' <summary>
  ''' Document service client. Its backing field is named _WsDocument, and ResetClients clears it
  ''' under that name.
  ''' </summary>
  Public ReadOnly Property wsDokument As Isr2DokumentClient
    Get
      If IsNothing(_WsDocument) Then
        Dim endpoint As New EndpointAddress(WsBaseURL & "sr2Dokument.svc")
        If endpoint.Uri.Scheme.ToLower = "https" Then
          _WsDocument = New Isr2DokumentClient(BindingBasicHttps, endpoint)
        Else
          _WsDocument = New Isr2DokumentClient(BindingWsHttp, endpoint)
        End If

        UpdateMaxItemsBehavior(_WsDocument.Endpoint, maxItems:=Integer.MaxValue)
        ResetProxy()
      End If
      Return _WsDocument
    End Get
  End Property
  Private _WsLizenz As Isr2LizenzClient = Nothing
  ''' <summary>
  ''' License service client, lazily built and cached like the others.
  ''' </summary>
  Public ReadOnly Property wsLizenz As Isr2LizenzClient
    Get
      If IsNothing(_WsLizenz) Then
        Dim endpoint As New EndpointAddress(WsBaseURL & "sr2Lizenz.svc")
        If endpoint.Uri.Scheme.ToLower = "https" Then
          _WsLizenz = New Isr2LizenzClient(BindingBasicHttps, endpoint)
        Else
          _WsLizenz = New Isr2LizenzClient(BindingWsHttp, endpoint)
        End If

        UpdateMaxItemsBehavior(_WsLizenz.Endpoint, maxItems:=Integer.MaxValue)
        ResetProxy()
      End If
      Return _WsLizenz
    End Get
  End Property
  Private _WsSortiment As Isr2SortimentClient = Nothing
  ''' <summary>
  ''' Assortment service client, lazily built and cached like the others.
  ''' </summary>
  Public ReadOnly Property wsSortiment As Isr2SortimentClient
    Get
      If IsNothing(_WsSortiment) Then
        Dim endpoint As New EndpointAddress(WsBaseURL & "sr2Sortiment.svc")
        If endpoint.Uri.Scheme.ToLower = "https" Then
          _WsSortiment = New Isr2SortimentClient(BindingBasicHttps, endpoint)
        Else
          _WsSortiment = New Isr2SortimentClient(BindingWsHttp, endpoint)
        End If

        UpdateMaxItemsBehavior(_WsSortiment.Endpoint, maxItems:=Integer.MaxValue)
        ResetProxy()
      End If
      Return _WsSortiment
    End Get
  End Property
  Private _WsStammdaten As Isr2StammdatenClient = Nothing
  ''' <summary>
  ''' Master-data client with the long-timeout bindings, for calls such as
  ''' GetVersionInfoSecureReader that may take a while.
  ''' </summary>
  Public ReadOnly Property wsStammdaten As Isr2StammdatenClient
    Get
      If IsNothing(_WsStammdaten) Then
        Dim endpoint As New EndpointAddress(WsBaseURL & "sr2Stammdaten.svc")
        If endpoint.Uri.Scheme.ToLower = "https" Then
          _WsStammdaten = New Isr2StammdatenClient(BindingBasicHttps, endpoint)
        Else
          _WsStammdaten = New Isr2StammdatenClient(BindingWsHttp, endpoint)
        End If

        UpdateMaxItemsBehavior(_WsStammdaten.Endpoint, maxItems:=Integer.MaxValue)
        ResetProxy()

      End If
      Return _WsStammdaten
    End Get
  End Property

  Private _WsStammdatenShortTimeout As Isr2StammdatenClient = Nothing
  ''' <summary>
  ''' Second client for the same sr2Stammdaten.svc, built with the short-timeout bindings. IsOnline
  ''' and CurrentPublicationId use it, so that an unreachable server fails within about 30 seconds
  ''' instead of hours. It is cached separately and cleared by ResetClients like the rest.
  ''' </summary>
  Public ReadOnly Property wsStammdatenShortTimeout As Isr2StammdatenClient
    Get
      If IsNothing(_WsStammdatenShortTimeout) Then
        Dim endpoint As New EndpointAddress(WsBaseURL & "sr2Stammdaten.svc")
        If endpoint.Uri.Scheme.ToLower = "https" Then
          _WsStammdatenShortTimeout = New Isr2StammdatenClient(BindingBasicHttpsShortTimeouts, endpoint)
        Else
          _WsStammdatenShortTimeout = New Isr2StammdatenClient(BindingWsHttpShortTimeouts, endpoint)
        End If

        UpdateMaxItemsBehavior(_WsStammdatenShortTimeout.Endpoint, maxItems:=Integer.MaxValue)
        ResetProxy()

      End If
      Return _WsStammdatenShortTimeout
    End Get
  End Property
#End Region

#Region " Online check state "
  Private WithEvents mTimer_OnlineCheck As System.Timers.Timer = Nothing
  Private mLast_Online_State As Boolean = False
  Private mLast_WS_Connection_State As Boolean = False
#End Region

#Region " Function Binding "
  ''' <summary>
  ''' Plain-HTTP basic binding with long timeouts: five minutes to open or close, two hours to send
  ''' or receive.
  ''' </summary>
  Public ReadOnly Property BindingBasicHttp As BasicHttpBinding
    Get
      ' b is always Nothing at the test, so every read returns a new binding object, and changes
      ' made to one read do not affect the next.
      Dim b As BasicHttpBinding = Nothing
      If IsNothing(b) Then
        b = New BasicHttpBinding()
        b.Name = "basicHttpBindingWs"
        b.CloseTimeout = TimeSpan.FromMinutes(5)
        b.OpenTimeout = TimeSpan.FromMinutes(5)
        b.ReceiveTimeout = TimeSpan.FromHours(2)
        b.SendTimeout = TimeSpan.FromHours(2)
        b.AllowCookies = True
        b.BypassProxyOnLocal = True
        b.HostNameComparisonMode = HostNameComparisonMode.StrongWildcard
        ' All size limits and reader quotas are raised to Int32.MaxValue, so large documents and
        ' long strings pass without quota faults.
        b.MaxBufferPoolSize = Int32.MaxValue
        b.MaxReceivedMessageSize = Int32.MaxValue
        b.MessageEncoding = WSMessageEncoding.Text
        b.TextEncoding = System.Text.Encoding.UTF8
        b.UseDefaultWebProxy = True
        With b
          .ReaderQuotas.MaxDepth = Int32.MaxValue
          .ReaderQuotas.MaxStringContentLength = Int32.MaxValue
          .ReaderQuotas.MaxArrayLength = Int32.MaxValue
          .ReaderQuotas.MaxBytesPerRead = Int32.MaxValue
          .ReaderQuotas.MaxNameTableCharCount = Int32.MaxValue
          ' With security mode None, the message-credential and algorithm-suite settings below
          ' have no effect on the wire; they only apply in modes that include message security.
          .Security.Mode = BasicHttpSecurityMode.None
          .Security.Transport.ClientCredentialType = HttpClientCredentialType.None
          .Security.Transport.ProxyCredentialType = HttpProxyCredentialType.None
          .Security.Transport.Realm = ""
          .Security.Message.ClientCredentialType = BasicHttpMessageCredentialType.UserName
          Dim suite As SecurityAlgorithmSuite = Nothing
          suite = New Basic256SecurityAlgorithmSuite()
          .Security.Message.AlgorithmSuite = suite
        End With
      End If

      Return b
    End Get
  End Property
  ''' <summary>
  ''' Same as BindingBasicHttp, but with short limits: 10 seconds to open, 3 seconds to receive, 3
  ''' minutes to send.
  ''' </summary>
  Public ReadOnly Property BindingBasicHttpShortTimeouts As BasicHttpBinding
    Get
      Dim b As BasicHttpBinding = Nothing
      If IsNothing(b) Then
        b = New BasicHttpBinding()
        b.Name = "basicHttpBindingWsShorttimeouts"
        b.CloseTimeout = TimeSpan.FromMinutes(1)
        b.OpenTimeout = TimeSpan.FromSeconds(10)
        b.ReceiveTimeout = TimeSpan.FromSeconds(3)
        b.SendTimeout = TimeSpan.FromMinutes(3)
        b.AllowCookies = True
        b.BypassProxyOnLocal = True
        b.HostNameComparisonMode = HostNameComparisonMode.StrongWildcard
        b.MaxBufferPoolSize = Int32.MaxValue
        b.MaxReceivedMessageSize = Int32.MaxValue
        b.MessageEncoding = WSMessageEncoding.Text
        b.TextEncoding = System.Text.Encoding.UTF8
        b.UseDefaultWebProxy = True
        With b
          .ReaderQuotas.MaxDepth = Int32.MaxValue
          .ReaderQuotas.MaxStringContentLength = Int32.MaxValue
          .ReaderQuotas.MaxArrayLength = Int32.MaxValue
          .ReaderQuotas.MaxBytesPerRead = Int32.MaxValue
          .ReaderQuotas.MaxNameTableCharCount = Int32.MaxValue
          .Security.Mode = BasicHttpSecurityMode.None
          .Security.Transport.ClientCredentialType = HttpClientCredentialType.None
          .Security.Transport.ProxyCredentialType = HttpProxyCredentialType.None
          .Security.Transport.Realm = ""
          .Security.Message.ClientCredentialType = BasicHttpMessageCredentialType.UserName
          Dim suite As SecurityAlgorithmSuite = Nothing
          suite = New Basic256SecurityAlgorithmSuite()
          .Security.Message.AlgorithmSuite = suite
        End With
      End If

      Return b
    End Get
  End Property
  ''' <summary>
  ''' HTTPS basic binding used by every client whose endpoint scheme is https. Transport security is
  ''' on, no client certificate is used, and sends and receives may take up to 30 minutes.
  ''' </summary>
  Public ReadOnly Property BindingBasicHttps As BasicHttpsBinding
    Get
      Dim b As BasicHttpsBinding = Nothing
      If IsNothing(b) Then
        b = New BasicHttpsBinding()
        b.Name = "basicHttpsBindingWs"
        b.CloseTimeout = TimeSpan.FromMinutes(5)
        b.OpenTimeout = TimeSpan.FromMinutes(5)
        b.ReceiveTimeout = TimeSpan.FromMinutes(30)
        b.SendTimeout = TimeSpan.FromMinutes(30)
        b.AllowCookies = True
        b.BypassProxyOnLocal = True
        b.HostNameComparisonMode = HostNameComparisonMode.StrongWildcard
        b.MaxBufferPoolSize = Int32.MaxValue
        b.MaxReceivedMessageSize = Int32.MaxValue
        b.MessageEncoding = WSMessageEncoding.Text
        b.TextEncoding = System.Text.Encoding.UTF8
        b.UseDefaultWebProxy = True
        With b
          .ReaderQuotas.MaxDepth = Int32.MaxValue
          .ReaderQuotas.MaxStringContentLength = Int32.MaxValue
          .ReaderQuotas.MaxArrayLength = Int32.MaxValue
          .ReaderQuotas.MaxBytesPerRead = Int32.MaxValue
          .ReaderQuotas.MaxNameTableCharCount = Int32.MaxValue
          .Security.Mode = BasicHttpsSecurityMode.Transport
          .Security.Transport.ClientCredentialType = HttpClientCredentialType.None
          .Security.Transport.ProxyCredentialType = HttpProxyCredentialType.None
          .Security.Transport.Realm = ""
          .Security.Message.ClientCredentialType = BasicHttpMessageCredentialType.UserName
          Dim suite As SecurityAlgorithmSuite = Nothing
          suite = New Basic256SecurityAlgorithmSuite()
          .Security.Message.AlgorithmSuite = suite
        End With

        AllowSelfSignedCertificates()
      End If

      Return b
    End Get
  End Property
  ''' <summary>
  ''' HTTPS binding behind wsStammdatenShortTimeout. It has one-minute open/close limits and
  ''' 30-second send/receive limits, so online probes give up quickly.
  ''' </summary>
  Public ReadOnly Property BindingBasicHttpsShortTimeouts As BasicHttpsBinding
    Get
      Dim b As BasicHttpsBinding = Nothing
      If IsNothing(b) Then
        b = New BasicHttpsBinding()
        b.Name = "basicHttpsBindingWsShorttimeouts"
        b.CloseTimeout = TimeSpan.FromMinutes(1)
        b.OpenTimeout = TimeSpan.FromMinutes(1)
        b.ReceiveTimeout = TimeSpan.FromSeconds(30)
        b.SendTimeout = TimeSpan.FromSeconds(30)
        b.AllowCookies = True
        b.BypassProxyOnLocal = True
        b.HostNameComparisonMode = HostNameComparisonMode.StrongWildcard
        b.MaxBufferPoolSize = Int32.MaxValue
        b.MaxReceivedMessageSize = Int32.MaxValue
        b.MessageEncoding = WSMessageEncoding.Text
        b.TextEncoding = System.Text.Encoding.UTF8
        b.UseDefaultWebProxy = True
        With b
          .ReaderQuotas.MaxDepth = Int32.MaxValue
          .ReaderQuotas.MaxStringContentLength = Int32.MaxValue
          .ReaderQuotas.MaxArrayLength = Int32.MaxValue
          .ReaderQuotas.MaxBytesPerRead = Int32.MaxValue
          .ReaderQuotas.MaxNameTableCharCount = Int32.MaxValue
          .Security.Mode = BasicHttpsSecurityMode.Transport
          .Security.Transport.ClientCredentialType = HttpClientCredentialType.None
          .Security.Transport.ProxyCredentialType = HttpProxyCredentialType.None
          .Security.Transport.Realm = ""
          .Security.Message.ClientCredentialType = BasicHttpMessageCredentialType.UserName
          Dim suite As SecurityAlgorithmSuite = Nothing
          suite = New Basic256SecurityAlgorithmSuite()
          .Security.Message.AlgorithmSuite = suite
        End With

        AllowSelfSignedCertificates()
      End If

      Return b
    End Get
  End Property
  ''' <summary>
  ''' WS-HTTP binding used by every client whose endpoint is not https. It allows 600 minutes (ten
  ''' hours) for send and receive, and has cookies off and security off.
  ''' </summary>
  Public ReadOnly Property BindingWsHttp As WSHttpBinding
    Get
      Dim b As WSHttpBinding = Nothing
      If IsNothing(b) Then
        b = New WSHttpBinding()
        b.CloseTimeout = TimeSpan.FromMinutes(5)
        b.OpenTimeout = TimeSpan.FromMinutes(5)
        b.ReceiveTimeout = TimeSpan.FromMinutes(600)
        b.SendTimeout = TimeSpan.FromMinutes(600)
        b.AllowCookies = False
        b.BypassProxyOnLocal = False
        b.HostNameComparisonMode = HostNameComparisonMode.StrongWildcard
        b.MaxBufferPoolSize = Int32.MaxValue
        b.MaxReceivedMessageSize = Int32.MaxValue
        b.MessageEncoding = WSMessageEncoding.Text
        b.TextEncoding = System.Text.Encoding.UTF8
        b.UseDefaultWebProxy = True
        With b
          .ReaderQuotas.MaxDepth = Int32.MaxValue
          .ReaderQuotas.MaxStringContentLength = Int32.MaxValue
          .ReaderQuotas.MaxArrayLength = Int32.MaxValue
          .ReaderQuotas.MaxBytesPerRead = Int32.MaxValue
          .ReaderQuotas.MaxNameTableCharCount = Int32.MaxValue
          .Security.Mode = SecurityMode.None
          .Security.Transport.ClientCredentialType = HttpClientCredentialType.None
          .Security.Transport.ProxyCredentialType = HttpProxyCredentialType.None
          .Security.Transport.Realm = ""
          .Security.Message.ClientCredentialType = MessageCredentialType.UserName
          .TransactionFlow = False
        End With
      End If
      Return b
    End Get
  End Property
  ''' <summary>
  ''' Short-timeout WS-HTTP variant for wsStammdatenShortTimeout on non-https endpoints, with a
  ''' 30-second send/receive limit.
  ''' </summary>
  Public ReadOnly Property BindingWsHttpShortTimeouts As WSHttpBinding
    Get
      Dim b As WSHttpBinding = Nothing
      If IsNothing(b) Then
        b = New WSHttpBinding()
        b.CloseTimeout = TimeSpan.FromMinutes(1)
        b.OpenTimeout = TimeSpan.FromMinutes(1)
        b.ReceiveTimeout = TimeSpan.FromSeconds(30)
        b.SendTimeout = TimeSpan.FromSeconds(30)
        b.AllowCookies = False
        b.BypassProxyOnLocal = False
        b.HostNameComparisonMode = HostNameComparisonMode.StrongWildcard
        b.MaxBufferPoolSize = Int32.MaxValue
        b.MaxReceivedMessageSize = Int32.MaxValue
        b.MessageEncoding = WSMessageEncoding.Text
        b.TextEncoding = System.Text.Encoding.UTF8
        b.UseDefaultWebProxy = True
        With b
          .ReaderQuotas.MaxDepth = Int32.MaxValue
          .ReaderQuotas.MaxStringContentLength = Int32.MaxValue
          .ReaderQuotas.MaxArrayLength = Int32.MaxValue
          .ReaderQuotas.MaxBytesPerRead = Int32.MaxValue
          .ReaderQuotas.MaxNameTableCharCount = Int32.MaxValue
          .Security.Mode = SecurityMode.None
          .Security.Transport.ClientCredentialType = HttpClientCredentialType.None
          .Security.Transport.ProxyCredentialType = HttpProxyCredentialType.None
          .Security.Transport.Realm = ""
          .Security.Message.ClientCredentialType = MessageCredentialType.UserName
          .TransactionFlow = False
        End With
      End If
      Return b
    End Get
  End Property
#End Region

#Region " Sub ResetClients "
  ''' <summary>
  ''' Sets the process-wide default proxy from GetProxy. When proxy use is off, GetProxy returns
  ''' Nothing, and assigning Nothing to DefaultWebProxy means requests go direct.
  ''' </summary>
  Private Sub ResetProxy()
    System.Net.WebRequest.DefaultWebProxy = Me.GetProxy
  End Sub

  ''' <summary>
  ''' Drops every cached client and the shop-check cache, so the next access rebuilds clients from
  ''' the current WsBaseURL and forces a fresh IsOnlineShop probe. Call it after changing the base
  ''' URL or the proxy settings.
  ''' </summary>
  Public Sub ResetClients()
    _WsBenutzerkonto = Nothing
    _WsContent = Nothing
    _WsDefault = Nothing
    _WsDocument = Nothing
    _WsLizenz = Nothing
    _WsSortiment = Nothing
    _WsStammdaten = Nothing
    _WsStammdatenShortTimeout = Nothing
    ' Assigning Nothing to a DateTime stores DateTime.MinValue, so the one-minute age test in
    ' IsOnlineShop is always exceeded afterwards.
    LastIsOnlineShopCheck = Nothing
    LastIsOnlineShopCheckResult = Nothing
  End Sub
#End Region

#Region "Log In/Out"
  ''' <summary>
  ''' The single place where LogInStateChanged is raised. The caches are cleared first so that
  ''' listeners see permissions for the new user.
  ''' </summary>
  Public Sub RaiseLogInStateChanged(loggedIn As Boolean, switchName As String)
    Me.ResetUserrelatedConstants()
    RaiseEvent LogInStateChanged(loggedIn, switchName)
  End Sub
#End Region

#Region "Helper"
  Private Sub AllowSelfSignedCertificates()
    ' Zertifikate werden geprüft: nur ein Zertifikat ohne Fehler wird angenommen
    On Error Resume Next
    ServicePointManager.CertificatePolicy = New CertificatePolicy()
  End Sub
  ''' <summary>
  ''' For each operation of the contract, sets MaxItemsInObjectGraph on its
  ''' DataContractSerializerOperationBehavior, if one is attached. A failure on one operation is
  ''' only logged, and the loop carries on with the remaining operations.
  ''' </summary>
  Private Sub UpdateMaxItemsBehavior(ByRef endpoint As ServiceEndpoint, maxItems As Integer)
    For Each operation As OperationDescription In endpoint.Contract.Operations
      Try
        If Not IsNothing(operation.Behaviors.Find(Of DataContractSerializerOperationBehavior)()) Then
          operation.Behaviors.Find(Of DataContractSerializerOperationBehavior)().MaxItemsInObjectGraph = maxItems
        End If
      Catch ex As Exception
        AppCore.DebugMessage(ex.Message, Me.SwitchName)
      End Try
    Next
  End Sub
#End Region


  ''' <summary>
  ''' Builds the proxy from AppCore.ProxyConfig. It returns Nothing when proxy use is off; the
  ''' system default proxy for type "default"; a PAC-derived or host/port proxy otherwise; and an
  ''' empty WebProxy when no address results. Any exception falls back to the system default proxy.
  ''' </summary>
  Public Function GetProxy() As System.Net.WebProxy
    Try
      Dim proxyUrl As String = ""
      Dim proxyPort As Integer = 8888
      Dim proxyPacUrl As String = ""
      Dim proxyUsername As String = ""
      Dim proxyPassword As String = ""
      Dim proxyDomain As String = ""
      Dim bypassOnLocal As Boolean = True
      Dim proxy As System.Net.WebProxy = Nothing
      If AppCore.ProxyConfig.useProxy Then
        ' ToLower makes this test case-insensitive. The "Pac" test below is case-insensitive too,
        ' because Option Compare Text governs the = operator on strings.
        If AppCore.ProxyConfig.proxyType.ToLower = "default" Then
          proxy = System.Net.WebProxy.GetDefaultProxy
        Else
          If AppCore.ProxyConfig.proxyType = "Pac" Then
            proxyPacUrl = AppCore.ProxyConfig.url


            ' An empty WebProxy is asked for the proxy of the PAC address. If that throws, the
            ' error only goes to the console and proxyUrl stays empty.
            proxy = New WebProxy
            Try
              proxyUrl = proxy.GetProxy(New Uri(proxyPacUrl)).ToString
            Catch ex As Exception
              Console.WriteLine(ex.Message)
            End Try

          Else
            proxyUrl = AppCore.ProxyConfig.host
          End If

          ' A blank address returns a bare WebProxy at once, skipping the credential and bypass
          ' setup below.
          If Trim(proxyUrl) = "" Then Return New WebProxy
          proxyPort = AppCore.ProxyConfig.port

          ' A port of 0 or less builds the proxy from the address alone; a positive port is passed
          ' separately.
          If proxyPort > 0 Then
            proxy = New WebProxy(proxyUrl, proxyPort)
          Else
            proxy = New WebProxy(proxyUrl)
          End If

        End If
        If AppCore.ProxyConfig.useCredentials Then
          proxyUsername = AppCore.ProxyConfig.username
          ' A "DOMAIN\name" entry is split at the backslash into domain and user. For "a\b\c", the
          ' split gives three parts, so the domain is "a", the user is "b", and "c" is dropped.
          If proxyUsername.Contains("\") Then
            Dim temp() As String = Split(proxyUsername, "\")
            proxyDomain = temp(0)
            proxyUsername = temp(1)
          End If
          proxyPassword = AppCore.ProxyConfig.password
        End If

        ' Local addresses are always sent through the configured proxy in this path, whatever the
        ' bypass default above said.
        bypassOnLocal = False

        If Not IsNothing(proxy) Then
          proxy.BypassProxyOnLocal = bypassOnLocal

          ' Explicit credentials are used only when both the user name and the password are
          ' non-blank. Otherwise the logged-on Windows user's default credentials are attached, so
          ' an authenticating proxy can still accept the request.
          If Trim(proxyUsername) <> "" AndAlso
          Trim(proxyPassword) <> "" Then
            proxy.Credentials = New System.Net.NetworkCredential(proxyUsername, proxyPassword, proxyDomain)
          Else
            'Wird gebraucht, damit sich auch Browser-Einstellungen bei der proxy Authentication berücksichtigt werden
            proxy.Credentials = CredentialCache.DefaultCredentials
          End If
        End If
        Return proxy
      Else
        Return Nothing
      End If
    Catch ex As Exception

      ' The caught exception is ignored; the caller gets the system default proxy.
      Dim p As New WebProxy()
      Return System.Net.WebProxy.GetDefaultProxy
    End Try

  End Function

  ''' <summary>
  ''' Applies the proxy configuration directly to one client's BasicHttpBinding instead of the
  ''' process default. The proxy user name and password go into the client's UserName credentials,
  ''' and proxy authentication is set to Basic. Clients with any other binding type are left
  ''' unchanged.
  ''' </summary>
  Private Sub SetProxySettings(Of TChannel As Class)(ByVal client As ClientBase(Of TChannel))
    Dim useProxy As Boolean = False
    Dim proxyUrl As String = ""
    Dim proxyPort As Integer = 8888
    Dim proxyPacUrl As String = ""
    Dim proxyUsername As String = ""
    Dim proxyPassword As String = ""
    useProxy = AppCore.ProxyConfig.useProxy
    If AppCore.ProxyConfig.proxyType.ToLower = "pac" Then
      proxyPacUrl = AppCore.ProxyConfig.url
    Else
      proxyUrl = AppCore.ProxyConfig.host
      ' A non-PAC configuration with a blank host ends here, before the shop-check cache below is
      ' reset.
      If Trim(proxyUrl) = "" Then Exit Sub
      proxyPort = AppCore.ProxyConfig.port
    End If

    If AppCore.ProxyConfig.useCredentials Then
      proxyUsername = AppCore.ProxyConfig.username
      If proxyUsername.Contains("\") Then
        Dim temp() As String = Split(proxyUsername, "\")
        Dim proxyDomain As String = temp(0)
        proxyUsername = temp(1)
      End If
      proxyPassword = AppCore.ProxyConfig.password
    End If
    ' Any proxy change may change reachability, so the cached shop state is invalidated and the
    ' next IsOnlineShop call probes again.
    Me.LastIsOnlineShopCheck = Nothing
    Me.LastIsOnlineShopCheckResult = eShopOnlineState._undefined

    If useProxy Then
      Dim bh As BasicHttpBinding = TryCast(client.Endpoint.Binding, BasicHttpBinding)
      If bh IsNot Nothing Then
        bh.ProxyAddress = New Uri([String].Format("http://{0}:{1}", proxyUrl, proxyPort))
        bh.UseDefaultWebProxy = False
        ' Switching to Transport security means the client must use an https endpoint from here
        ' on.
        bh.Security.Mode = BasicHttpSecurityMode.Transport
        bh.Security.Transport.ClientCredentialType = HttpClientCredentialType.None
        bh.Security.Transport.ProxyCredentialType = HttpProxyCredentialType.Basic
        If Not IsNothing(client.ClientCredentials) Then
          client.ClientCredentials.UserName.UserName = proxyUsername
          client.ClientCredentials.UserName.Password = proxyPassword
        End If
      End If

    End If
  End Sub

#Region "IsOnline"
  ''' <summary>
  ''' Time and result of the last real probe in IsOnline. MinValue guarantees that the first call
  ''' probes.
  ''' </summary>
  Private _lastOnlineCheck As DateTime = Date.MinValue
  Private _lastOnlineState As Boolean = False
  ''' <summary>
  ''' Cache for IsOnlineShop. Nothing here becomes DateTime.MinValue and _undefined, so the first
  ''' shop check always runs.
  ''' </summary>
  Private LastIsOnlineShopCheck As DateTime = Nothing
  Private LastIsOnlineShopCheckResult As eShopOnlineState = Nothing
  ''' <summary>
  ''' True when the base URL contains "testshop" in any case; any error reading the URL gives False.
  ''' </summary>
  Public Function IsTestEnvironement() As Boolean
    Try
      Return Me.WsBaseURL.ToLower().Contains("testshop")
    Catch ex As Exception
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Returns whether the web service is reachable. A real probe runs when raiseEvents is set or
  ''' when the last probe is more than 30 seconds old. Otherwise the online state stored on the
  ''' Datas instance is returned. For example, after a probe at 10:00:00, a call at 10:00:20 reads
  ''' the stored state, and a call at 10:00:31 probes again.
  ''' </summary>
  Public Function IsOnline(Optional raiseEvents As Boolean = False, Optional ByRef returnMsg As String = "") As Boolean
    ' Design mode and the never-go-online option both short-circuit to offline, before any network
    ' access or state change.
    If AppCore.IsInDesignMode Then Return False
    If AppCore.OptionNeverGoOnline Then Return False
    Dim returnValue As Boolean = False

    If raiseEvents OrElse Date.Now.Subtract(_lastOnlineCheck).TotalSeconds > 30 Then
      Try
        ' A one-second general internet test comes first, so an offline PC fails fast without
        ' waiting for the service timeouts.
        If Me.CheckForInternetConnection(1000) Then
          ' The ClientCpip call on the short-timeout client proves the service itself answers. If
          ' it throws, the catch below records the state as offline with the exception text.
          wsStammdatenShortTimeout.ClientCpip(returnMsg)
          _lastOnlineCheck = DateTime.Now
          Datas.Instances(Me.SwitchName).SetOnlineState(raiseEvents, True)
          returnValue = True
        Else
          Datas.Instances(Me.SwitchName).SetOnlineState(raiseEvents, False)
          returnValue = False
        End If
        ' Both branches record the outcome and time, so the next 30 seconds are served from the
        ' cached state.
        _lastOnlineState = returnValue
        _lastOnlineCheck = DateTime.Now
      Catch ex As Exception
        returnMsg = ex.Message
        Datas.Instances(Me.SwitchName).SetOnlineState(raiseEvents, False, ex.Message)
        returnValue = False
        _lastOnlineState = False
      End Try
    Else
      ' Between probes, the Datas instance's flag is trusted. If reading it fails, the last probed
      ' value is returned instead.
      Try
        returnValue = Datas.Instances(Me.SwitchName).Instance.IsOnline
        _lastOnlineState = returnValue
      Catch ex As Exception
        returnValue = Me._lastOnlineState
      End Try
    End If

    Return returnValue
  End Function
  ''' <summary>
  ''' Sends a GET with the given timeout through the current proxy. It returns True only when a
  ''' response object comes back. Because GetResponse throws for HTTP error statuses, a 4xx or 5xx
  ''' reply counts as no connection.
  ''' </summary>
  Private Function CheckForInternetConnection(Optional ByVal timeoutMs As Integer = 10000, Optional url As String = Nothing) As Boolean
    Try
      ' Without an explicit URL, the check address comes from the "Online Check Url" setting; the
      ' call registers the default and description if the setting does not exist yet.
      If String.IsNullOrEmpty(url) Then
        url = AppSettings.SettingValue("mSecureReader.Config.Connection.Online Check Url", "http://www.gstatic.com/generate_204", "", "Address GET to test the internet connection", "Connection", True, Me.SwitchName)  ' Standard test  URL
      End If

      Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
      ' KeepAlive is off, so no pooled connection hides a dropped network on the next check.
      request.KeepAlive = False
      request.Timeout = timeoutMs
      request.Proxy = Me.GetProxy
      Using response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
        Return True
      End Using
    Catch

      ' Timeouts, DNS failures and HTTP errors all land here as False; the reason is not reported.
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Tells the shop being down apart from the PC being offline, by fetching the shop root and an
  ''' independent check URL. Results are cached for one minute unless force is set. Each outcome is
  ''' also pushed to the Datas instance through SetOnlineState.
  ''' </summary>
  Public Function IsOnlineShop(raiseEvents As Boolean, force As Boolean, Optional ByRef returnMsg As String = "") As eShopOnlineState
    If AppCore.IsInDesignMode Then Return eShopOnlineState.ShopOnline
    If force OrElse Date.Now.Subtract(Me.LastIsOnlineShopCheck).TotalMinutes > 1 Then
      ' Stamping _lastOnlineCheck here also postpones IsOnline's next real probe by 30 seconds,
      ' because both methods share that field.
      Me._lastOnlineCheck = DateTime.Now
      Me.LastIsOnlineShopCheck = DateTime.Now
      Dim wClient As WebClient = New WebClient()
      Try
        wClient.Proxy = Me.GetProxy
        ' NoCacheNoStore makes each download a real network round trip, not a cached copy.
        wClient.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
        Dim onlineWithoutErrors As Boolean = False
        Try
          ' The shop root is WsBaseURL with "/Secure_Webservice" removed, ignoring case. A base
          ' ending in "/Secure_Webservice/" becomes the site root, keeping its trailing slash.
          wClient.DownloadData(Replace(Me.WsBaseURL, "/Secure_Webservice", "", 1, -1, CompareMethod.Text))
          onlineWithoutErrors = True
        Catch ex As Exception
          returnMsg = ex.Message & " @ '" & Replace(Me.WsBaseURL, "/Secure_Webservice", "", 1, -1, CompareMethod.Text) & "'-Test"
          onlineWithoutErrors = False
        End Try
        Dim onlineNoError As Boolean = False
        Try
          ' The second URL comes from the "Online Shop Check Url" setting. Both downloads always
          ' run, so when both fail, returnMsg holds the second failure.
          wClient.DownloadData(AppSettings.SettingValue("mSecureReader.Config.Connection.Online Shop Check Url", "http://www.google.ch", "", "Address GET to test the internet connection for the shop", "Connection", True, Me.SwitchName))
          onlineNoError = True
        Catch ex As Exception
          returnMsg = ex.Message & " @ '" & AppSettings.SettingValue("mSecureReader.Config.Connection.Online Shop Check Url", "http://www.google.ch", "", "Address GET to test the internet connection for the shop", "Connection", True, Me.SwitchName) & "'"
          onlineNoError = False
        End Try

        ' A reachable shop wins regardless of the second test: ShopOnline.
        If onlineWithoutErrors Then
          Me.LastIsOnlineShopCheckResult = eShopOnlineState.ShopOnline
          Datas.Instances(Me.SwitchName).SetOnlineState(raiseEvents, True, "online")
          Return Me.LastIsOnlineShopCheckResult
        End If
        ' Shop failed but the general address answered: the shop is down while the PC has a
        ' connection.
        If onlineNoError AndAlso Not onlineWithoutErrors Then
          Me.LastIsOnlineShopCheckResult = eShopOnlineState.ShopOffline
          Datas.Instances(Me.SwitchName).SetOnlineState(raiseEvents, False, "Shop is offline")
          Return Me.LastIsOnlineShopCheckResult
        End If
        ' Both failed, so the PC itself is treated as offline.
        If Not onlineNoError Then
          Me.LastIsOnlineShopCheckResult = eShopOnlineState.PcOffline
          Datas.Instances(Me.SwitchName).SetOnlineState(raiseEvents, False, "PC is offline")
          Return Me.LastIsOnlineShopCheckResult
        End If
      Catch ex As Exception
        ' An error outside the two downloads, such as in GetProxy, is also reported as PcOffline.
        returnMsg = ex.Message
        Datas.Instances(Me.SwitchName).SetOnlineState(raiseEvents, False, ex.Message)
        Me.LastIsOnlineShopCheckResult = eShopOnlineState.PcOffline
        Return Me.LastIsOnlineShopCheckResult
      End Try
      Return eShopOnlineState.ShopOnline
    Else
      ' Within the minute, the cached result is returned. It is _undefined if the cache was reset
      ' and no check has run since.
      Return Me.LastIsOnlineShopCheckResult
    End If
  End Function
#End Region
#Region "credential infos for download"
  ''' <summary>
  ''' "not set" marks a value not yet read; any other value, including an empty string, is kept for
  ''' the life of the instance.
  ''' </summary>
  Private _directAccessUsername As String = "not set"
  Private _directAccessPassword As String = "not set"
  Public ReadOnly Property DirectAccessUsername As String
    Get
      If Me._directAccessUsername = "not set" Then
        Dim defVal As String = ""
        ' Shop URLs that look like test hosts get a non-empty default user name, stored as the
        ' setting's default on first read. For all other URLs the default is empty.
        If ShopURL.ToLower.Contains("testshop") OrElse ShopURL.ToLower.Contains(".galvinix-services") Then defVal = "Testing"
        Me._directAccessUsername = AppSettings.SettingValue("mSecurereader.Downloads.Credentials.Username", defVal, "", "Username for Downloads, if the Website/Shop need Authorization", "Downlaods", False, Me.SwitchName)
      End If
      Return Me._directAccessUsername
    End Get
  End Property
  Public ReadOnly Property DirectAccessPassword As String
    Get
      If Me._directAccessPassword = "not set" Then
        Dim defVal As String = ""
        ' Same test-host rule for the password default. The third argument passed to SettingValue
        ' differs from the user-name call and is handed on unchanged.
        If ShopURL.ToLower.Contains("testshop") OrElse ShopURL.ToLower.Contains(".galvinix-services") Then defVal = "CHANGE_ME_DOWNLOAD_PASSWORD"
        Me._directAccessPassword = AppSettings.SettingValue("mSecurereader.Downloads.Credentials.Password", defVal, "CHANGE_ME_SETTING_CRYPTO_PASSWORD", "Password for Downloads, if the Website/Shop need Authorization", "Downlaods", False, Me.SwitchName)
      End If
      Return Me._directAccessPassword
    End Get
  End Property
#End Region

#Region "credentials"
  Private _CredentialsFile As FileInfo = Nothing
  ''' <summary>
  ''' Path of the encrypted credentials file: the user path followed directly by the switch name and
  ''' "_KABA.lck", with no separator added between them. The folder is created on first access, so
  ''' later writes need not check it.
  ''' </summary>
  Private ReadOnly Property CredentialsFile As FileInfo
    Get
      If IsNothing(Me._CredentialsFile) Then
        Me._CredentialsFile = New FileInfo(Paths.UserPath & Me.SwitchName & "_KABA.lck")
        If Not Me._CredentialsFile.Directory.Exists Then
          Me._CredentialsFile.Directory.Create()
        End If
      End If
      Return Me._CredentialsFile
    End Get
  End Property

  Private _Username As String = String.Empty
  ''' <summary>
  ''' Falls back to the last attempted user name when no successful or loaded one is stored, so a
  ''' failed log-in form can be refilled.
  ''' </summary>
  Public Property Username() As String
    Get
      If Len(Me._Username) > 0 Then
        Return Me._Username
      Else
        Return UsernameLastLogInTry
      End If
    End Get
    Set(value As String)
      Me._Username = value
    End Set
  End Property
  Private _Password As String = String.Empty
  ''' <summary>
  ''' Same fallback as Username: the stored password, or the last attempted one when nothing is
  ''' stored.
  ''' </summary>
  Public Property Password() As String
    Get
      If Len(Me._Password) > 0 Then
        Return Me._Password
      Else
        Return PasswordLastLogInTry
      End If
    End Get
    Set(value As String)
      Me._Password = value
    End Set
  End Property

  Private _CredKey As String = String.Empty
  ''' <summary>
  ''' Credentials key of the last successful log-in, or an empty string.
  ''' </summary>
  Public Property CredKey() As String
    Get
      If Len(Me._CredKey) > 0 Then
        Return Me._CredKey
      Else
        Return String.Empty
      End If
    End Get
    Set(value As String)
      Me._CredKey = value
    End Set
  End Property

  ''' <summary>
  ''' Written at the start of every LogIn call, whether or not the log-in succeeds.
  ''' </summary>
  Public Property UsernameLastLogInTry() As String = String.Empty
  Public Property PasswordLastLogInTry() As String = String.Empty

  ''' <summary>
  ''' Lazily loads the credentials file on first read. If the file is missing or has fewer than
  ''' three parts, the flag stays UseDefault, and each later read tries to load the file again.
  ''' </summary>
  Public Property CredentionalsRembered() As Boolean
    Get
      If Me._CredentialsRemembered = TriState.UseDefault Then LoadCredentials()
      If Me._CredentialsRemembered = TriState.True Then Return True
      Return False
    End Get
    Set(value As Boolean)
      If value = True Then
        Me._CredentialsRemembered = TriState.True
      Else
        Me._CredentialsRemembered = TriState.False
      End If
    End Set
  End Property
  Private _CredentialsRemembered As TriState = TriState.UseDefault
  ''' <summary>
  ''' Decrypts the credentials file and fills user name, password and the remembered flag from its
  ''' "||"-separated parts. For example, "u||p||True" sets the user name to "u", the password to "p"
  ''' and the flag to True. It returns False when the file is missing or decryption yields Nothing.
  ''' A user name or password containing "||" would be split across parts.
  ''' </summary>
  Private Function LoadCredentials(Optional ByRef returnMsg As String = "") As Boolean
    returnMsg = String.Empty
    If Me.CredentialsFile.Exists Then
      Dim CredentialsPwd As String = AppSettings.SettingValue("Credentials.File.Password", "CHANGE_ME_CREDENTIALS_FILE_PASSWORD", Constant.CryptoPassword, "", "Credentials.File", True, Me.SwitchName)
      ' The file encoding comes from the "Credentials.File.CodePage" setting, UTF8 by default.
      ' RememberCredentials writes with the same setting, so the two stay in step.
      Dim KabaContent As String = Me.CredentialsFile.ToText(AppSettings.SettingValue("Credentials.File.CodePage", "UTF8", "", "", "Credentials.File", True, Me.SwitchName).ToEncoding)
      KabaContent = Crypto.Decrypt(KabaContent, CredentialsPwd, Crypto.eType.AES, returnMsg)
      If IsNothing(KabaContent) Then Return False
      Dim parts() As String = Split(KabaContent, "||")
      If parts.Length >= 1 Then Me._Username = parts(0)
      If parts.Length >= 2 Then Me._Password = parts(1)
      If parts.Length >= 3 Then
        ' "true" in any case or "1" counts as remembered; every other value, including an empty
        ' third part, clears the flag.
        If parts(2).Equals("true", StringComparison.OrdinalIgnoreCase) OrElse parts(2).Equals("1") Then
          Me._CredentialsRemembered = TriState.True
        Else
          Me._CredentialsRemembered = TriState.False
        End If
      End If
      Return True
    End If
    Return False
  End Function

  ''' <summary>
  ''' Writes the encrypted credentials file. When remember is False, the empty fields and the False
  ''' flag are stored, so the file still exists but holds no user data. It returns True only if
  ''' encryption produced text and the file exists after writing.
  ''' </summary>
  Private Function RememberCredentials(username As String, password As String, remember As Boolean, Optional ByRef returnMsg As String = "") As Boolean
    returnMsg = String.Empty
    Dim temp As String = String.Empty
    If remember Then
      ' Formatting the Boolean True gives "True", which LoadCredentials accepts through its
      ' case-insensitive comparison.
      temp = String.Format("{0}||{1}||{2}", username, password, True)
    Else
      temp = String.Format("{0}||{1}||{2}", String.Empty, String.Empty, False)
    End If
    Dim CredentialsPwd As String = AppSettings.SettingValue("Credentials.File.Password", "CHANGE_ME_CREDENTIALS_FILE_PASSWORD", Constant.CryptoPassword, "", "Credentials.File", True, Me.SwitchName)
    Dim KabaContent As String = Crypto.Crypt(temp, CredentialsPwd, Crypto.eType.AES, returnMsg)
    ' If encryption yields nothing, the old file is left untouched and False is returned.
    If Len(KabaContent) > 0 Then
      KabaContent.SaveToFile(Me.CredentialsFile.FullName, False, AppSettings.SettingValue("Credentials.File.CodePage", "UTF8", "", "", "Credentials.File", True, Me.SwitchName).ToEncoding)
      KabaContent = Nothing
      Me.CredentialsFile.Refresh()
      Return Me.CredentialsFile.Exists
    Else
      KabaContent = Nothing
      Return False
    End If
  End Function
#End Region

#Region "look-up Login"
  ''' <summary>
  ''' Friend field, so other code in this project can set or clear the current user directly. Its
  ''' presence alone decides IsLoggedIn.
  ''' </summary>
  Friend _BenutzerItem As srBenutzerkonto.Benutzer = Nothing

  Public ReadOnly Property BenutzerItem As srBenutzerkonto.Benutzer
    Get
      Return Me._BenutzerItem
    End Get
  End Property
  Public ReadOnly Property BenutzerId As String
    Get
      If Not IsNothing(Me.BenutzerItem) Then
        Return Me._BenutzerItem.Id
      Else
        Return String.Empty
      End If
    End Get
  End Property

  ''' <summary>
  ''' Logged in means only that a user object is held; no server check happens here.
  ''' </summary>
  Public ReadOnly Property IsLoggedIn As Boolean
    Get
      Return Not IsNothing(Me.BenutzerItem)
    End Get
  End Property
#End Region

#Region " Login/logout client "
  ''' <summary>
  ''' TriState cache for IsAdmin: UseDefault means not yet computed.
  ''' </summary>
  Private _userIsAdmin As TriState = TriState.UseDefault

  ''' <summary>
  ''' Clears both permission caches so the next read of IsAdmin and UserCanAddLabels recomputes them
  ''' for the current user.
  ''' </summary>
  Public Sub ResetUserrelatedConstants()
    Me._userIsAdmin = TriState.UseDefault
    Me._userCanAddLabels = TriState.UseDefault
  End Sub

  ''' <summary>
  ''' Computed once and then cached. The user is admin only if the service is online and one of the
  ''' owner group codes is "adm", "adm_shop" or "dev", compared case-insensitively. An offline
  ''' result caches False until one of the reset methods runs.
  ''' </summary>
  Public ReadOnly Property IsAdmin() As Boolean
    Get
      If Me._userIsAdmin = TriState.UseDefault Then
        Dim codes As List(Of String) = Datas.Instances(Me.SwitchName).OwnerBenutzergruppeCodes(True)
        Dim raise As Boolean = False
        Dim msg As String = ""

        ' IsOnline is called with raiseEvents False, so within 30 seconds of the last probe it
        ' returns the stored state instead of probing.
        If Me.IsOnline(raise, msg) AndAlso
           (codes.Any(Function(s) s.Equals("adm", StringComparison.OrdinalIgnoreCase)) OrElse
            codes.Any(Function(s) s.Equals("adm_shop", StringComparison.OrdinalIgnoreCase)) OrElse
            codes.Any(Function(s) s.Equals("dev", StringComparison.OrdinalIgnoreCase))) Then
          Me._userIsAdmin = TriState.True
        Else
          Me._userIsAdmin = TriState.False
        End If
        codes = Nothing
      End If
      If Me._userIsAdmin = TriState.True Then Return True
      Return False
    End Get
  End Property
  ''' <summary>
  ''' Resets only the admin cache. A UserCanAddLabels value already cached from the old admin state
  ''' is kept until ResetUserrelatedConstants or ClearUserStates runs.
  ''' </summary>
  Public Sub ResetAdminFlag()
    Me._userIsAdmin = TriState.UseDefault
  End Sub

  Private _userCanAddLabels As TriState = TriState.UseDefault
  ''' <summary>
  ''' Derived from IsAdmin on first read and cached separately from it.
  ''' </summary>
  Public ReadOnly Property UserCanAddLabels() As Boolean
    Get
      If Me._userCanAddLabels = TriState.UseDefault Then
        If Me.IsAdmin Then
          Me._userCanAddLabels = TriState.True
        Else
          Me._userCanAddLabels = TriState.False
        End If
      End If
      If Me._userCanAddLabels = TriState.True Then Return True
      Return False
    End Get
  End Property
  ''' <summary>
  ''' Runs LogIn on a new thread and returns at once. The outcome reaches callers only through the
  ''' LogInCompleted and LogInStateChanged events, which are raised on that worker thread.
  ''' </summary>
  Public Sub LogInAsync(username As String, password As String, remember As Boolean, forceOnline As Boolean, userState As Object)
    Dim t As Threading.Thread = New Threading.Thread(Sub() Me.LogIn(username, password, remember, forceOnline, userState:=userState)) With {.Name = "LogIn()"}
    t.Start()
  End Sub

  ''' <summary>
  ''' Username/password overload: forwards to the full LogIn with an empty credentials key.
  ''' </summary>
  Public Function LogIn(username As String, password As String, remember As Boolean, Optional forceOnline As Boolean = False, Optional ByRef returnLogInResult As srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User, Optional ByRef returnMsg As String = "", Optional userState As Object = Nothing) As Boolean
    Return Me.LogIn(username, password, remember, String.Empty, forceOnline, returnLogInResult, returnMsg, userState)
  End Function

  ''' <summary>
  ''' Starts LogInByCredKey on a new thread; the result arrives only through the events.
  ''' </summary>
  Public Sub LogInByCredKeyAsync(credKey As String, userState As Object)
    Dim t As Threading.Thread = New Threading.Thread(Sub() Me.LogInByCredKey(credKey, userState:=userState)) With {.Name = "LogIn()"}
    t.Start()
  End Sub
  ''' <summary>
  ''' Log-in by credentials key alone: user name and password are empty and remember is False, so no
  ''' credentials file is written on success.
  ''' </summary>
  Public Function LogInByCredKey(credKey As String, Optional ByRef returnLogInResult As srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User, Optional ByRef returnMsg As String = "", Optional userState As Object = Nothing) As Boolean
    Return LogIn(String.Empty, String.Empty, False, credKey, True, returnLogInResult, returnMsg, userState)
  End Function

  ''' <summary>
  ''' Tries the local license file first when one exists and no credentials key is given. Otherwise
  ''' it asks the account service, by user name and password or by credentials key. On success it
  ''' stores the credentials, optionally writes them to the file, and deletes the local license if
  ''' the account service was used. Every path except design mode raises LogInCompleted.
  ''' </summary>
  Public Function LogIn(username As String, password As String, remember As Boolean, credKey As String, Optional forceOnline As Boolean = False, Optional ByRef returnLogInResult As srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User, Optional ByRef returnMsg As String = "", Optional userState As Object = Nothing) As Boolean
    If AppCore.IsInDesignMode Then Return False
    Try
      ' A Nothing key is treated as empty and surrounding blanks are trimmed, so a key of only
      ' spaces means "no key".
      If IsNothing(credKey) Then credKey = String.Empty
      credKey = Trim(credKey)
      Dim useCredKey As Boolean = (Len(credKey) > 0)

      Me.UsernameLastLogInTry = username
      Me.PasswordLastLogInTry = password
      ' A value of 0 is replaced by Fail_NO_User, so the result is never left at 0 when the
      ' service does not set it.
      If IsNothing(returnLogInResult) OrElse returnLogInResult = 0 Then returnLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
      ' Without a key, both user name and password are required. A missing one fails at once with
      ' Fail_NO_User and no network call.
      If Not useCredKey AndAlso (Len(username) = 0 OrElse Len(password) = 0) Then
        returnLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
        Me.RaiseLogInStateChanged(False, Me.SwitchName)
        RaiseEvent LogInCompleted(returnLogInResult, String.Empty)
        Return False
      End If

      Dim onlineNecessary As Boolean = False
      With Datas.Instances(Me.SwitchName)
        ' The license-file path is tried only for user-name log-ins. A credentials-key log-in
        ' always goes to the service.
        If Not useCredKey AndAlso .LocalLicenseExists Then
          Dim logInLizenzByFileResult As srLizenz.clsEnumeratorseSecureReaderLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
          ' A successful license-file log-in sets the result to OK but does not set _BenutzerItem
          ' itself. The success test below still requires _BenutzerItem to be set.
          If .LogInByLicenseFile(username, password, String.Empty, logInLizenzByFileResult, returnMsg, userState, True) Then
            onlineNecessary = True
            returnLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.OK
          Else
            onlineNecessary = False
            ' If the license-file log-in fails, the account service is asked with the same
            ' credentials and this machine's device id.
            Me._BenutzerItem = Me.wsBenutzerkonto.CheckBenutzerkonto(username, password, Me.DeviceId, returnLogInResult, returnMsg)
          End If
        Else
          onlineNecessary = False
          If Not useCredKey Then
            Me._BenutzerItem = Me.wsBenutzerkonto.CheckBenutzerkonto(username, password, Me.DeviceId, returnLogInResult, returnMsg)
          Else
            ' The key replaces user name and password; the device id is still sent so the server
            ' can match the device.
            Me._BenutzerItem = Me.wsBenutzerkonto.GetByCredentialsKey(credKey, Me.DeviceId, returnLogInResult, returnMsg)
          End If
        End If
      End With
      ' Both conditions are needed: an OK code without a user object counts as a failure.
      If returnLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.OK AndAlso Not IsNothing(Me._BenutzerItem) Then
        Me._Username = username
        Me._Password = password
        Me._CredKey = credKey
        Me.CredentionalsRembered = remember
        ' The file is written only when remember is set; otherwise an existing credentials file is
        ' left as it is.
        If remember Then
          Me.RememberCredentials(username, password, True, returnMsg)
        End If
        ' onlineNecessary is False when the account service handled the log-in, and in that case
        ' the local license file is removed.
        If Not onlineNecessary Then
          Datas.Instances(Me.SwitchName).DeleteLicense(Nothing)
        End If
        Me.RaiseLogInStateChanged(True, Me.SwitchName)
        RaiseEvent LogInCompleted(returnLogInResult, String.Empty)
        Return True
      Else
        ' Even on failure, the attempted credentials and the remember choice are kept, so Username
        ' and Password return them afterwards.
        Me._Username = username
        Me._Password = password
        Me.CredentionalsRembered = remember
        Me.RaiseLogInStateChanged(False, Me.SwitchName)
        Dim logInMessage As String = String.Empty
        ' Maps failure codes to label texts looked up under "mSecureReader.LogIn.fail." plus the
        ' enum name, with German defaults. Codes not listed here give an empty message.
        Select Case returnLogInResult
          Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Account_disabled
            logInMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.LogIn.fail." & returnLogInResult.ToString, "Ihr Konto wurde deaktiviert. Bitte setzen Sie sich mit uns in Verbindung.", 0, Me.SwitchName)
          Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
            logInMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.LogIn.fail." & returnLogInResult.ToString, "Der angegebene Benutzername/Email wurde nicht erkannt.", 0, Me.SwitchName)
          Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_Wrong_PWD
            logInMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.LogIn.fail." & returnLogInResult.ToString, "Das Passwort war falsch.", 0, Me.SwitchName)
          Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Max_allowed_Device_IDs
            logInMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.LogIn.fail." & returnLogInResult.ToString, "Sie haben die maximal erlaubte Anzahl an Geräte-Id's registriert. Bitte löschen Sie eine nicht mehr verwendete oder setzen Sie sich mit uns in Verbindung.", 0, Me.SwitchName)
            ' Too many registered devices also triggers the "DeviceIdManager" action on the Datas
            ' instance.
            Datas.Instances(Me.SwitchName).ExecuteAction(Nothing, "DeviceIdManager")
          Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Permission_denied
            logInMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.LogIn.fail." & returnLogInResult.ToString, "Sie haben keine Zugriffsberechtigung. Bitte setzen Sie sich mit uns in Verbindung.", 0, Me.SwitchName)
          Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.unknown_Device_ID
            logInMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.LogIn.fail." & returnLogInResult.ToString, "Die übermittelte Geräte-Id '$[DeviceId]' ist unbekannt. Bitte setzen Sie sich mit uns in Verbindung.", 0, Me.SwitchName)
          Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Account_deleted
            logInMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.LogIn.fail." & returnLogInResult.ToString, "Ihr Konto wurde gelöscht. Bitte setzen Sie sich mit uns in Verbindung.", 0, Me.SwitchName)
          Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Forbidden_by_TCPIP_Blacklist
            logInMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.LogIn.fail." & returnLogInResult.ToString, "Ihre TCPIP-Adresse wurde von uns gesperrt. Bitte setzen Sie sich mit uns in Verbindung.", 0, Me.SwitchName)
          Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Verarbeitungsfehler
            logInMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.LogIn.fail." & returnLogInResult.ToString, "Bei der Verarbeitung ist ein unvorhergesehener Fehler aufgetreten. Bitte versuchen Sie es erneut oder setzen Sie sich mit uns in Verbindung." & vbCrLf & vbCrLf & "Fehlermeldung: $[ERROR]", 0, Me.SwitchName)
          Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Email_not_validated, srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.unknown_Email_validation_GUID
            logInMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.LogIn.fail." & returnLogInResult.ToString, "Sie haben die Registrierungs-Email noch nicht bestätigt.", 0, Me.SwitchName)
        End Select
        ' $[ERROR] is replaced with the service's returnMsg; only the Verarbeitungsfehler default
        ' text contains this token.
        If logInMessage.ToLower.Contains("$[error]") Then logInMessage = Replace(logInMessage, "$[ERROR]", returnMsg)
        ' The device id is taken from the instance registered under the empty switch name, not
        ' from this instance.
        If logInMessage.ToLower.Contains("$[deviceid]") Then logInMessage = Replace(logInMessage, "$[DeviceId]", Services.Instances("").DeviceId)
        RaiseEvent LogInCompleted(returnLogInResult, logInMessage)
        Return False
      End If
    Catch ex As Exception
      ' Any exception becomes Verarbeitungsfehler with an empty event message; the exception text
      ' is returned only through returnMsg.
      returnMsg = ex.Message
      RaiseLogInStateChanged(False, Me.SwitchName)
      RaiseEvent LogInCompleted(srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Verarbeitungsfehler, String.Empty)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Clears the user object and stored credentials, then overwrites the credentials file with empty
  ''' fields. It unloads the switch's data and finally announces the logged-out state.
  ''' </summary>
  Public Sub LogOut()
    Me.ClearLogInVariables()
    Me._Username = String.Empty
    Me._Password = String.Empty
    Me.CredentionalsRembered = False
    ' With remember False, RememberCredentials ignores the user name and password passed to it.
    ' That matters because Username now falls back to the last attempted value.
    Me.RememberCredentials(Me.Username, Me.Password, False)
    Datas.Instances(Me.SwitchName).Unload()
    Me.RaiseLogInStateChanged(False, Me.SwitchName)
  End Sub
  ''' <summary>
  ''' Only forgets the user object; stored credentials and permission caches stay.
  ''' </summary>
  Public Sub ClearLogInVariables()
    Me._BenutzerItem = Nothing
  End Sub
  ''' <summary>
  ''' Same effect as ResetUserrelatedConstants: both permission caches are recomputed on next read.
  ''' </summary>
  Public Sub ClearUserStates()
    Me._userIsAdmin = TriState.UseDefault
    Me._userCanAddLabels = TriState.UseDefault
  End Sub

  ''' <summary>
  ''' Fetched from the server on first read while AppCore reports online, then cached. If the fetch
  ''' fails or the result is empty, the next read tries again.
  ''' </summary>
  Private _CurrentPublicationId As String = String.Empty
  Public ReadOnly Property CurrentPublicationId As String
    Get
      Dim _returnMsg As String = String.Empty
      If Len(Me._CurrentPublicationId) = 0 Then
        Try
          Dim _raise As Boolean = False
          Dim _msg As String = ""
          ' The online test uses AppCore.IsOnline, not this instance's IsOnline.
          If AppCore.IsOnline(_raise, _msg) Then
            Me._CurrentPublicationId = Me.wsStammdatenShortTimeout.GetDefaultPublicationId(_returnMsg)
          End If
        Catch
        End Try
      End If
      Return Me._CurrentPublicationId
    End Get
  End Property

  Private _DeviceId As String = String.Empty
  ''' <summary>
  ''' Returns the cached device id, computing it when empty or when reload is set. The id is "Win."
  ''' followed by the Windows product key, with "OEM" in the key replaced by up to three characters
  ''' of the user name, then "-" and GetQPorteMD5. If no product key is available, DeviceIdAlternate
  ''' is used instead. The text of a "qporte.addon" file, if present, is appended after a dot.
  ''' </summary>
  Public Function DeviceId(Optional reload As Boolean = False) As String
    ' An empty cache forces the computation, so the first call always builds the id.
    If Len(Me._DeviceId) = 0 Then reload = True
    If reload Then
      Dim Language = My.Computer.Info.InstalledUICulture.LCID.ToString
      Dim EpPlat = My.Computer.Info.OSPlatform
      Dim OsVersion = My.Computer.Info.OSVersion
      Dim COMP = My.Computer.Ports.SerialPortNames.Count
      Dim NAME As String = My.User.Name.Replace("\", "/")
      Dim OEM As String = ""
      Dim OsPk As String = ""
      Dim qporte As String = ""
      Try
        Dim err As String = ""
        ' A product-key lookup that fails is only logged and leaves OsPk empty, which leads to
        ' DeviceIdAlternate below.
        OsPk = WMIAccess.GetWindowsProductKey(err)
      Catch ex As Exception
        AppCore.DebugMessage(ex.Message, Me.SwitchName)
      End Try
      Try
        If NAME.Contains("/") Then
          OEM = Split(NAME, "/")(1)
        Else
          OEM = NAME
        End If
      Catch
        OEM = NAME
      End Try
      Try
        ' Entfernen mehrerer wiederholter Punkte in Version.
        Dim OsVers = Split(OsVersion, ".")(0) & "." & Split(OsVersion, ".")(1)
      Catch
        Try
          Dim OsVers = Split(OsVersion, ".")(0)
        Catch
        End Try
      End Try

      Try
        ' The optional addon file is read as ISO-8859-1; read errors are ignored and leave the
        ' suffix empty.
        Dim fileFullName As String = ConcatPath(Datas.Instances(Me.SwitchName).PathBaseData, "qporte.addon")
        If IO.File.Exists(fileFullName) Then
          qporte = New FileInfo(fileFullName).ToText("ISO-8859-1".ToEncoding)
        End If
      Catch ex As Exception

      End Try

      If Len(OEM) <= 3 Then
        OsPk = Replace(OsPk, "OEM", OEM)
      Else
        OsPk = Replace(OsPk, "OEM", OEM.Substring(0, 3))
      End If

      ' Without a product key, the alternate hash replaces the key and no marker-file hash is
      ' added. With a key, the marker-file hash is appended after a dash.
      If Len(OsPk) = 0 Then
        OsPk = Me.DeviceIdAlternate
      Else
        OsPk = OsPk & "-" & Me.GetQPorteMD5
      End If
      ' The "Win." prefix and key are set only while the cache is empty, so a reload keeps an
      ' existing id and can only append the addon suffix.
      If Len(Me._DeviceId) = 0 AndAlso Not Me._DeviceId.Equals("Win.") Then
        Me._DeviceId = "Win." & OsPk
      End If
      ' The EndsWith test stops the suffix from being appended twice on repeated reloads.
      If Not String.IsNullOrEmpty(qporte) AndAlso Not Me._DeviceId.EndsWith("." & qporte) Then
        Me._DeviceId &= "." & qporte
      End If
    End If
    Return Me._DeviceId

  End Function

  ''' <summary>
  ''' Used when no product key is available: an MD5, computed over UTF-8, of machine name, user name
  ''' and the marker-file hash, joined by dots.
  ''' </summary>
  Private Function DeviceIdAlternate() As String
    Dim tmp As String = String.Empty
    tmp = My.Computer.Name & "." & My.User.Name & "." & GetQPorteMD5()
    Return tmp.MD5("UTF8")
  End Function

  ''' <summary>
  ''' Keeps a per-machine marker file "qporte.lck" in the switch's base-data folder and returns its
  ''' MD5. The file's content is derived from the OS name, machine name and desktop path, so the
  ''' hash stays stable while those stay the same.
  ''' </summary>
  Private Function GetQPorteMD5() As String
    Try
      ' Ermitteln der Hardware ID's
      Dim cont As String = My.Computer.Info.OSFullName & vbCrLf
      cont &= My.Computer.Name & vbCrLf
      cont &= My.Computer.FileSystem.SpecialDirectories.Desktop
      ' Verschlüsseln
      cont = cont.CryptIt("Qporte")
      Dim fi As FileInfo
      ' The loop writes the file if it is missing, keeps it if its content matches, and otherwise
      ' deletes it and goes round again to rewrite it. So the hash is always taken over the
      ' current content.
      Do
        fi = New FileInfo(ConcatPath(Datas.Instances(Me.SwitchName).PathBaseData, "qporte.lck"))
        If Not fi.Exists Then
          If Not fi.Directory.Exists Then fi.Directory.Create()
          Call cont.SaveToFile(fi.FullName, False, "ISO-8859-1".ToEncoding)
          Exit Do
        Else
          If cont.Equals(fi.ToText("ISO-8859-1".ToEncoding)) Then Exit Do
          fi.Delete()
        End If
      Loop
      ' The hash covers the file, which after the loop always holds the current content.
      Return fi.MD5
    Catch ex As Exception
      Return Me.GetAppExeMD5 'to make old customers happy - it equals the device id generating method used before
    End Try
  End Function
  ''' <summary>
  ''' MD5 of the executing assembly's file, located through its CodeBase URI. Any failure gives an
  ''' empty string.
  ''' </summary>
  Private Function GetAppExeMD5() As String
    Try
      Return (New FileInfo(New Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).AbsolutePath)).MD5
    Catch ex As Exception
      Return String.Empty
    End Try
  End Function
  ''' <summary>
  ''' Concatenates the MacAddress value of every network adapter configuration. On Error Resume Next
  ''' skips adapters whose value is Nothing, because ToString on Nothing throws and execution simply
  ''' continues with the next adapter.
  ''' </summary>
  Private Function GetMACAdr() As String
    On Error Resume Next
    Dim MacAdr As String = ""
    ' Body 
    Dim mc As New Management.ManagementClass("Win32_NetworkAdapterConfiguration")
    Dim moc As Management.ManagementObjectCollection = mc.GetInstances
    For Each mo As Management.ManagementObject In moc
      MacAdr &= mo("MacAddress").ToString
    Next
    ' Return 
    Return MacAdr
  End Function

  ''' <summary>
  ''' Returns My.User.Name; any error is swallowed.
  ''' </summary>
  Public Function GetWindowsUsername() As String
    On Error Resume Next
    Return My.User.Name
  End Function

  ''' <summary>
  ''' Asks the master-data service for the reader's version info, sending the OS name and the local
  ''' version. On success the returned version is stored as the "$[Version.local]" replace item. Any
  ''' failure returns Nothing with the reason in returnMsg.
  ''' </summary>
  Public Function GetVersionInfoSecureReader(Optional ByRef returnMsg As String = "") As srStammdaten.clsEnumeratorsstructReaderInfo
    Try
      ' This instance's offline state returns Nothing with "offline!" before any service call.
      If Not Me.IsOnline(False) Then returnMsg = "offline!" : Return Nothing
      Dim _SecureReaderInfo As srStammdaten.clsEnumeratorsstructReaderInfo = Nothing
      ' A second online test through AppCore must also pass; otherwise Nothing is returned with
      ' returnMsg unchanged.
      If AppCore.IsOnline(False) Then
        _SecureReaderInfo = wsStammdaten.GetVersionInfoSecureReader(My.Computer.Info.OSFullName, AppCore.Version("")._Version.ToString, returnMsg)
      End If
      If Not IsNothing(_SecureReaderInfo) Then AppCore.SetReplacesItem("$[Version.local]", _SecureReaderInfo._Version.ToString)
      Return _SecureReaderInfo
    Catch ex As Exception
      returnMsg = ex.Message
      Return Nothing
    End Try
  End Function
#End Region


End Class

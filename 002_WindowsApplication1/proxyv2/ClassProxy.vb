Imports System.Net
Imports System.Windows.Forms

Namespace Global.Proxy
    ''' <summary>
    ''' Finds the proxy through which the program reaches the web: the http_proxy / https_proxy
    ''' variables when set, else the system's proxy settings. When asked, the proxy is tried on an
    ''' address and the user is asked for the proxy's login when it demands one.
    ''' </summary>
    Public Class ClassProxy
        Private ReadOnly FormEnCours As Form

        Public Sub New(Optional ByVal FormEnCours As Form = Nothing)
            Me.FormEnCours = FormEnCours
        End Sub

        Public Function Detection(ByVal TestProxy As Boolean, ByVal strURL As String) As IWebProxy
            Dim Adresse As New Uri(strURL)
            Dim ProxyDetecte As IWebProxy = ProxyEnvironnement(Adresse)
            If ProxyDetecte Is Nothing Then ProxyDetecte = WebRequest.GetSystemWebProxy()
            If ProxyDetecte.Credentials Is Nothing Then ProxyDetecte.Credentials = CredentialCache.DefaultCredentials

            If TestProxy AndAlso Not ProxyDetecte.IsBypassed(Adresse) AndAlso EssaiProxy(ProxyDetecte, Adresse) = HttpStatusCode.ProxyAuthenticationRequired Then
                Dim Login As String = Interaction.InputBox("Identifiant du proxy " & ProxyDetecte.GetProxy(Adresse).Authority, "Proxy")
                If Login <> "" Then
                    Dim MotDePasse As String = Interaction.InputBox("Mot de passe du proxy pour " & Login, "Proxy")
                    ProxyDetecte.Credentials = New NetworkCredential(Login, MotDePasse)
                End If
            End If
            Return ProxyDetecte
        End Function

        ''' <summary>
        ''' Proxy named by https_proxy or http_proxy (scheme of the address), skipped for the
        ''' hosts listed in no_proxy; Nothing when none is set.
        ''' </summary>
        Private Shared Function ProxyEnvironnement(ByVal Adresse As Uri) As IWebProxy
            Dim Valeur As String = Nothing
            For Each Nom As String In {Adresse.Scheme & "_proxy", (Adresse.Scheme & "_proxy").ToUpperInvariant(), "http_proxy", "HTTP_PROXY"}
                Valeur = Environment.GetEnvironmentVariable(Nom)
                If Not String.IsNullOrEmpty(Valeur) Then Exit For
            Next
            If String.IsNullOrEmpty(Valeur) Then Return Nothing
            If Not Valeur.Contains("://") Then Valeur = "http://" & Valeur

            Dim AdresseProxy As New Uri(Valeur)
            Dim Exceptions As New List(Of String)
            Dim NoProxy As String = If(Environment.GetEnvironmentVariable("no_proxy"), Environment.GetEnvironmentVariable("NO_PROXY"))
            If Not String.IsNullOrEmpty(NoProxy) Then
                For Each Hote As String In NoProxy.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
                    Exceptions.Add(Text.RegularExpressions.Regex.Escape(Hote.Trim().TrimStart("*"c, "."c)) & "$")
                Next
            End If
            Dim ProxyEnv As New WebProxy(New Uri(AdresseProxy.GetComponents(UriComponents.SchemeAndServer, UriFormat.UriEscaped)), True, Exceptions.ToArray())
            If AdresseProxy.UserInfo <> "" Then
                Dim Infos As String() = Uri.UnescapeDataString(AdresseProxy.UserInfo).Split({":"c}, 2)
                ProxyEnv.Credentials = New NetworkCredential(Infos(0), If(Infos.Length > 1, Infos(1), ""))
            End If
            Return ProxyEnv
        End Function

        ''' <summary>
        ''' Status of a HEAD request on the address through the proxy; OK when it could not be
        ''' told (no answer).
        ''' </summary>
        Private Shared Function EssaiProxy(ByVal ProxyDetecte As IWebProxy, ByVal Adresse As Uri) As HttpStatusCode
            Try
                Dim Requete As HttpWebRequest = CType(WebRequest.Create(Adresse), HttpWebRequest)
                Requete.Proxy = ProxyDetecte
                Requete.Method = "HEAD"
                Requete.Timeout = 10000
                Using Reponse As HttpWebResponse = CType(Requete.GetResponse(), HttpWebResponse)
                    Return Reponse.StatusCode
                End Using
            Catch ex As WebException When TypeOf ex.Response Is HttpWebResponse
                Return CType(ex.Response, HttpWebResponse).StatusCode
            Catch ex As Exception
                Return HttpStatusCode.OK
            End Try
        End Function
    End Class
End Namespace

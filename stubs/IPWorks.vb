' Stand-in for the nsoftware IPWorks Http component, which no registry serves. It fetches over
' System.Net (HttpWebRequest honours the http_proxy environment variable under Mono) and has only
' the members the program calls.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text

Namespace nsoftware.IPWorks

    Public Enum HttpAuthSchemes
        authBasic
    End Enum

    Public Enum HttpFirewallTypes
        fwNone
    End Enum

    Public Enum HttpFollowRedirects
        frNever
        frAlways
    End Enum

    Public Class HttpTransferEventArgs
        Inherits EventArgs

        Public Sub New(ByVal direction As Integer, ByVal text As String)
            Me.Direction = direction
            Me.Text = text
        End Sub

        ''' <summary>1 for data received.</summary>
        Public ReadOnly Property Direction As Integer
        Public ReadOnly Property Text As String
    End Class

    Public Class IPWorksException
        Inherits Exception

        Public Sub New(ByVal code As Integer, ByVal message As String)
            MyBase.New(message)
            Me.Code = code
        End Sub

        ''' <summary>11004 when the host name can't be resolved, 10061 when the connection is refused, else the HTTP status.</summary>
        Public ReadOnly Property Code As Integer
    End Class

    Public Class Http
        Inherits Component

        Private ReadOnly settings As New Dictionary(Of String, String)

        Public Event OnTransfer(ByVal sender As Object, ByVal e As HttpTransferEventArgs)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property About As String
        Public Property AuthScheme As HttpAuthSchemes
        Public Property FirewallPort As Integer
        Public Property FirewallType As HttpFirewallTypes
        Public Property FollowRedirects As HttpFollowRedirects
        Public Property InvokeThrough As ISynchronizeInvoke

        ''' <summary>Sets a "name=value" setting and returns its value. MaxTransferredData caps the bytes received (0: no cap).</summary>
        Public Function Config(ByVal setting As String) As String
            Dim parts As String() = setting.Split(New Char() {"="c}, 2)
            settings(parts(0)) = parts(1)
            Return parts(1)
        End Function

        ''' <summary>Fetches the address and raises OnTransfer with the text as it arrives, multi-byte characters kept whole.</summary>
        Public Sub [Get](ByVal url As String)
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            request.AllowAutoRedirect = (FollowRedirects = HttpFollowRedirects.frAlways)
            Dim remaining As Long = If(settings.ContainsKey("MaxTransferredData"), CLng(settings("MaxTransferredData")), 0)
            If remaining = 0 Then remaining = Long.MaxValue
            Try
                Using response As WebResponse = request.GetResponse(), stream As Stream = response.GetResponseStream()
                    Dim decoder As Decoder = Encoding.UTF8.GetDecoder()
                    Dim buffer(8191) As Byte
                    Dim chars(Encoding.UTF8.GetMaxCharCount(buffer.Length) - 1) As Char
                    Dim count As Integer = stream.Read(buffer, 0, CInt(Math.Min(buffer.Length, remaining)))
                    While count > 0
                        remaining -= count
                        Dim charCount As Integer = decoder.GetChars(buffer, 0, count, chars, 0)
                        RaiseEvent OnTransfer(Me, New HttpTransferEventArgs(1, New String(chars, 0, charCount)))
                        count = stream.Read(buffer, 0, CInt(Math.Min(buffer.Length, remaining)))
                    End While
                End Using
            Catch ex As WebException
                Dim code As Integer
                Select Case ex.Status
                    Case WebExceptionStatus.NameResolutionFailure, WebExceptionStatus.ProxyNameResolutionFailure
                        code = 11004
                    Case WebExceptionStatus.ConnectFailure
                        code = 10061
                    Case WebExceptionStatus.ProtocolError
                        code = CInt(CType(ex.Response, HttpWebResponse).StatusCode)
                End Select
                Throw New IPWorksException(code, If(ex.InnerException, ex).Message)
            End Try
        End Sub
    End Class

End Namespace

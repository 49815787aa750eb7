Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' BASIC認証付きのSSL通信を行うためのSslStream生成クラス
''' </summary>
Public Class SslStreamCreator7

	''' <summary>
	''' 接続先の証明書の検証を行うためのデリゲート
	''' </summary>
	Public Delegate Sub RemoteCertificationValidationEventHandler(ByVal sender As Object, ByVal e As RemoteCertificationValidationArgs)

	''' <summary>
	''' 接続先の証明書の検証を行うためのイベント
	''' </summary>
	Public Event RemoteCertificationValidation As RemoteCertificationValidationEventHandler

	''' <summary>
	''' SSL通信を行うためのストリームを生成する関数
	''' </summary>
	''' <param name="RemoteHost">接続先のホスト</param>
	''' <returns></returns>
	Public Function CreateStream(ByVal RemoteHost As String) As SslStream
		' ホストに接続
		Dim client As New TcpClient()
		' The port is always 443.
		client.Connect(RemoteHost, 443)

		' SSLストリームの生成
		Dim convcb As RemoteCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf ConnectionRemoteCertificateValidationCallback)
		' With False, closing the SslStream also closes the TcpClient's network stream, which owns
		' the socket.
		Dim stream As SslStream = New SslStream(client.GetStream(), False, convcb)
		' The server certificate must match RemoteHost. A rejected certificate makes this throw
		' AuthenticationException.
		stream.AuthenticateAsClient(RemoteHost)
		Return stream
	End Function

	''' <summary>
	''' 証明書の検証用コールバック関数
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="certificate"></param>
	''' <param name="chain"></param>
	''' <param name="sslPolicyErrors"></param>
	''' <returns></returns>
	Private Function ConnectionRemoteCertificateValidationCallback(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
		' CSへイベントの発行
		Dim args As RemoteCertificationValidationArgs = New RemoteCertificationValidationArgs(certificate, chain, sslPolicyErrors)
		' Handlers run synchronously during the handshake. With no handler attached, IsAccept
		' stays False and every certificate is rejected.
		RaiseEvent RemoteCertificationValidation(Me, args)

		Return args.IsAccept
	End Function

End Class

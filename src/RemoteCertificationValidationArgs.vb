' Carries one server certificate, its chain and the TLS policy errors to certificate-check event
' handlers, and brings their verdict back through IsAccept. IsAccept starts False, both at the
' field and again in the constructor, so a certificate is rejected unless some handler sets it to
' True.
Imports Microsoft.VisualBasic
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' 証明書の検証用イベントのイベント引数
''' </summary>
Public Class RemoteCertificationValidationArgs
	Inherits EventArgs
	Private _certificate As X509Certificate
	Private _chain As X509Chain
	Private _errors As SslPolicyErrors
	''' <summary>
	''' Handlers may change this member; with several handlers, each sees the value left by the one
	''' before it, so the last assignment decides.
	''' </summary>
	Private _isAccept As Boolean = False

	''' <summary>
	''' 検証対象の証明書
	''' </summary>
	Public ReadOnly Property Certificate() As X509Certificate
		Get
			Return _certificate
		End Get
	End Property

	''' <summary>
	''' 検証時に使用する証明書のチェーン
	''' </summary>
	Public ReadOnly Property Chain() As X509Chain
		Get
			Return _chain
		End Get
	End Property

	''' <summary>
	''' エラー情報
	''' </summary>
	Public ReadOnly Property SslPolicyErrors() As SslPolicyErrors
		Get
			Return _errors
		End Get
	End Property

	''' <summary>
	''' 検証結果
	''' </summary>
	Public Property IsAccept() As Boolean
		Get
			Return _isAccept
		End Get
		Set(ByVal value As Boolean)
			_isAccept = value
		End Set
	End Property

	''' <summary>
	''' 新しいインスタンスを初期化する
	''' </summary>
	''' <param name="certificate"></param>
	''' <param name="chain"></param>
	''' <param name="errors"></param>
	Friend Sub New(ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal errors As SslPolicyErrors)
		_certificate = certificate
		_chain = chain
		_errors = errors
		Me.IsAccept = False
	End Sub

End Class

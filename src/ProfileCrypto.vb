Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts the profile passwords. Simple is TripleDES keyed by the product name, so it needs no
''' machine or user secret and an exported file imports elsewhere.
''' </summary>
Friend NotInheritable Class ProfileCrypto

	Friend Enum ProtectionScope
		Simple
	End Enum

	Private Shared Function CreateProvider() As TripleDESCryptoServiceProvider
		Dim Provider As New TripleDESCryptoServiceProvider
		Using Hash As New MD5CryptoServiceProvider
			Provider.Key = Hash.ComputeHash(Encoding.UTF8.GetBytes(Application.ProductName))
		End Using
		Provider.Mode = CipherMode.ECB
		Return Provider
	End Function

	Friend Shared Function Encrypt(ByVal Text As String, ByVal Scope As ProtectionScope) As String
		Dim Data As Byte() = Encoding.UTF8.GetBytes(Text)
		Using Provider As TripleDESCryptoServiceProvider = CreateProvider()
			Return Convert.ToBase64String(Provider.CreateEncryptor().TransformFinalBlock(Data, 0, Data.Length))
		End Using
	End Function

	''' <summary>
	''' Returns Nothing for text that was not encrypted with this scope.
	''' </summary>
	Friend Shared Function Decrypt(ByVal Text As String, ByVal Scope As ProtectionScope) As String
		Try
			Dim Data As Byte() = Convert.FromBase64String(Text)
			Using Provider As TripleDESCryptoServiceProvider = CreateProvider()
				Return Encoding.UTF8.GetString(Provider.CreateDecryptor().TransformFinalBlock(Data, 0, Data.Length))
			End Using
		Catch
			Return Nothing
		End Try
	End Function

End Class

Imports System.Net
Imports System.Security.Cryptography
Imports System.IO
''' <summary>
''' The key that ActivateKey writes to disk is built the same way CheckKeyForComputer rebuilds it,
''' so a successful activation makes the next startup check pass on the same machine.
''' </summary>
Module ActivationHandler

	''' <summary>
	''' Empty until ActivateKey succeeds. It then holds the locally derived key, which is the value
	''' also written to Data.ini.
	''' </summary>
	Public ComputerLicenseKey As String = ""
	Public Function PerformStartupActivationCheck() As Boolean

		' A missing Data.ini counts as not activated. The whole file text is compared as read, so
		' any extra characters such as a trailing newline make the check fail.
		If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easytab\Data.ini") Then
			Return CheckKeyForComputer(File.ReadAllText(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easytab\Data.ini"))
		Else
			Return False
		End If
	End Function

	''' <summary>
	''' The expected key is the fixed prefix followed by the 32 lowercase hex digits of the MD5 of
	''' the computer name plus a fixed suffix. A key therefore only matches on a machine with the
	''' same name.
	''' </summary>
	Public Function CheckKeyForComputer(Key As String) As Boolean
		Using md5Hash As MD5 = MD5.Create()
			Dim data As String = GetMd5Hash(md5Hash, My.Computer.Name & "easytab")
			If Key = "00FSESTB" & data Then
				Return True
			Else
				Return False
			End If
		End Using
	End Function
	Public Enum ActivationResult
		InvalidKey
		Success
		AlreadyUsedKey
		InternetError
	End Enum

	Public Function ActivateKey(Key As String) As ActivationResult
		Try
			Dim Site As WebRequest = WebRequest.Create("http://www.activation.example/products/payment/activatekey.php?product=easytab" & "&pc=" & My.Computer.Name & "&key=" & Key)
			Dim resp As WebResponse = Site.GetResponse()
			Dim stream = resp.GetResponseStream()
			Dim sr As StreamReader = New StreamReader(stream)


			Dim Data As String = sr.ReadToEnd()


			sr.Close()
			stream.Close()

			' The phrases are tested in this order and the first one found decides. A response
			' containing none of them reaches the end of the function, which returns the enum
			' default, InvalidKey.
			If Data.Contains("KEY IS NOT VALID") = True Then
				Return ActivationResult.InvalidKey
			ElseIf Data.Contains("KEY ALREADY ACTIVATED") = True Then
				Return ActivationResult.AlreadyUsedKey
			ElseIf Data.Contains("ACTIVATION SUCCESS") = True Then
				' The stored key is derived locally rather than taken from the typed key, so it
				' always matches what CheckKeyForComputer expects.
				Using md5Var As MD5 = MD5.Create()
					Dim NewKey As String = "00FSESTB" & GetMd5Hash(md5Var, My.Computer.Name & "easytab")
					ComputerLicenseKey = NewKey
				End Using
				' File.WriteAllText does not create missing folders, so the folder is made first.
				If IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easytab") = False Then
					Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easytab")
				End If
				File.WriteAllText(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easytab\Data.ini", ComputerLicenseKey)
				Return ActivationResult.Success
			End If
		Catch ex As Exception
			Return ActivationResult.InternetError
		End Try
	End Function

	''' <summary>
	''' Each hash byte becomes two lowercase hex digits, so byte 10 gives "0a". A 16-byte MD5 digest
	''' therefore gives 32 characters.
	''' </summary>
	Public Function GetMd5Hash(ByVal md5Hash As MD5, ByVal input As String) As String

		' Convert the input string to a byte array and compute the hash.
		Dim data As Byte() = md5Hash.ComputeHash(System.Text.Encoding.UTF8.GetBytes(input))

		' Create a new Stringbuilder to collect the bytes
		' and create a string.
		Dim sBuilder As New System.Text.StringBuilder()

		' Loop through each byte of the hashed data 
		' and format each one as a hexadecimal string.
		For i As Integer = 0 To data.Length - 1
			sBuilder.Append(data(i).ToString("x2"))
		Next

		' Return the hexadecimal string.
		Return sBuilder.ToString()

	End Function

End Module

Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Public Class crypting

	''' <summary>
	''' Reads a Base64 file as written by DateiVerschlüsseln. The first 16 bytes are the IV; the
	''' rest is ciphertext under the 16-byte MD5 of the UTF-8 password, i.e. AES-128 with
	''' RijndaelManaged's default CBC mode and PKCS7 padding. Errors propagate to the caller.
	''' </summary>
	Public Shared Function DateiEntschlüsseln(ByVal sSoruce As String, ByVal sPassword As String) As String
		Dim AES As New RijndaelManaged()
		Dim Hash_AES As New MD5CryptoServiceProvider()
		Dim sOutput As String
		Dim hash As Byte() = Hash_AES.ComputeHash(Encoding.UTF8.GetBytes(sPassword))
		Hash_AES.Clear()
		Dim DateiReader As New System.IO.StreamReader(sSoruce)
		Dim sBase64 As String = DateiReader.ReadToEnd
		DateiReader.Close()
		Dim bytes As Byte() = Convert.FromBase64String(sBase64)
		Dim ms As New System.IO.MemoryStream(bytes)
		Dim IV(16 - 1) As Byte
		' Reading the IV moves the stream position past it, so the CryptoStream starts at the
		' ciphertext.
		ms.Read(IV, 0, 16)
		AES.IV = IV
		AES.Key = hash
		Dim cs As New System.Security.Cryptography.CryptoStream(ms, AES.CreateDecryptor, System.Security.Cryptography.CryptoStreamMode.Read)
		' The array bound is an upper index, so the buffer holds ciphertext length plus one byte.
		' Padding removal makes the plaintext shorter, and nCount gives its real length.
		Dim aBytes(CInt(ms.Length - 16)) As Byte
		Dim nCount As Integer = cs.Read(aBytes, 0, aBytes.Length)
		sOutput = Encoding.UTF8.GetString(aBytes, 0, nCount)
		Return sOutput
	End Function


	''' <summary>
	''' Encrypts the UTF-8 text of sSource with the same scheme and writes Base64(IV + ciphertext)
	''' to zielPath, or over sSource itself when no target is given. Any error returns False.
	''' </summary>
	Public Shared Function DateiVerschlüsseln(ByVal sSource As String, ByVal sPassword As String, ByVal zielPath As String) As Boolean
		Try
			Dim AES As New RijndaelManaged()
			Dim Hash_AES As New MD5CryptoServiceProvider()
			Dim hash As Byte() = Hash_AES.ComputeHash(Encoding.UTF8.GetBytes(sPassword))
			Hash_AES.Clear()
			AES.Key = hash
			' A new random IV on each call makes two encryptions of the same file differ. The IV
			' is stored in front so decryption can recover it.
			AES.GenerateIV()
			Dim IV() As Byte = AES.IV
			Dim ms As New System.IO.MemoryStream()
			ms.Write(IV, 0, IV.Length)


			Dim cs As New System.Security.Cryptography.CryptoStream(ms, AES.CreateEncryptor, System.Security.Cryptography.CryptoStreamMode.Write)
			Dim DateiReader As New System.IO.StreamReader(sSource)
			Dim Bytes() As Byte = Encoding.UTF8.GetBytes(DateiReader.ReadToEnd())
			DateiReader.Close()
			cs.Write(Bytes, 0, Bytes.Length)
			' FlushFinalBlock writes the last padded block; ms.ToArray before it would lack that
			' block.
			cs.FlushFinalBlock()
			Dim bytes2() As Byte = ms.ToArray()
			If zielPath = Nothing Then
				Using DateiWriter2 As New System.IO.StreamWriter(sSource, False)
					DateiWriter2.Write(System.Convert.ToBase64String(bytes2))
					DateiWriter2.Close()
				End Using
				cs.Close()
			Else
				Using DateiWriter2 As New System.IO.StreamWriter(zielPath, False)
					DateiWriter2.Write(System.Convert.ToBase64String(bytes2))
					DateiWriter2.Close()
				End Using
				cs.Close()
			End If
			AES.Clear()
			sSource = ""
		Catch
			Return False
		End Try
		Return True
	End Function

	''' <summary>
	''' Returns the uppercase hex MD5 (32 characters) of the ASCII bytes of input, so non-ASCII
	''' characters are hashed as '?'. For example, "abc" gives 900150983CD24FB0D6963F7D28E17F72.
	''' </summary>
	Public Shared Function CreateMD5Hash(ByVal input As String) As String
		Dim md5Hasher As MD5 = MD5.Create()
		Dim bytes As Byte() = Encoding.ASCII.GetBytes(input)
		Dim hashBytes() As Byte = md5Hasher.ComputeHash(bytes)

		Dim sb As New StringBuilder()

		For i As Integer = 0 To hashBytes.Length - 1
			sb.Append(hashBytes(i).ToString("X2"))
		Next

		Return sb.ToString()
	End Function

	''' <summary>
	''' Compares dotted versions numerically part by part and pads the shorter one with zero parts.
	''' So "1.2" against "1.2.0" counts as equal and returns False, while "1.9" against "1.10"
	''' returns True because 10 &gt; 9. A non-numeric part makes Integer.Parse throw.
	''' </summary>
	Public Shared Function CheckVersionsnummer(ByVal versionToCompare As String, ByVal versionToCompareWith As String) As Boolean
		'returns TRUE whenever the versionToCompareWith is greater than the version to compare

		Dim trennzeichen() As String = {"."}

		Dim vTC = versionToCompare.Split(trennzeichen, StringSplitOptions.RemoveEmptyEntries).ToList()
		Dim vTCw = versionToCompareWith.Split(trennzeichen, StringSplitOptions.RemoveEmptyEntries).ToList()
		Dim lenghtWithAllZeros As Integer = Math.Max(vTC.Max(Function(s) s.Length), vTCw.Max(Function(s) s.Length))

		For i = 0 To vTC.Count - 1
			vTC(i) = Integer.Parse(vTC(i)).ToString.PadLeft(lenghtWithAllZeros, "0")
		Next
		For i = 0 To vTCw.Count - 1
			vTCw(i) = Integer.Parse(vTCw(i)).ToString.PadLeft(lenghtWithAllZeros, "0")
		Next

		For counter = vTC.Count To vTCw.Count - 1
			vTC.Add("0".PadRight(lenghtWithAllZeros, "0"))
		Next
		For counter = vTCw.Count To vTC.Count - 1
			vTCw.Add("0".PadRight(lenghtWithAllZeros, "0"))
		Next
		' The first differing part decides; if every part is equal the result is False.
		For i = 0 To vTC.Count - 1
			Dim nummberwith = Integer.Parse(vTCw(i))
			Dim numberTo = Integer.Parse(vTC(i))
			If nummberwith > numberTo Then
				Return True
			ElseIf nummberwith < numberTo Then
				Return False
			Else
				'gleich.. keine aussage
			End If
		Next
		Return False
	End Function

	''' <summary>
	''' String counterpart of DateiVerschlüsseln: returns Base64 of a random IV followed by the
	''' ciphertext, which Entschlüsseln reverses with the same password.
	''' </summary>
	Public Shared Function Verschlüsseln(ByVal text As String, ByVal Passwort As String) As String
		Dim AES As New RijndaelManaged()
		Dim Hash_AES As New MD5CryptoServiceProvider()
		Dim hash As Byte() = Hash_AES.ComputeHash(Encoding.UTF8.GetBytes(Passwort))
		Hash_AES.Clear()
		AES.Key = hash
		AES.GenerateIV()
		Dim IV() As Byte = AES.IV
		Dim ms As New System.IO.MemoryStream()
		ms.Write(IV, 0, IV.Length)
		Dim cs As New System.Security.Cryptography.CryptoStream(ms, AES.CreateEncryptor, System.Security.Cryptography.CryptoStreamMode.Write)
		Dim Bytes() As Byte = Encoding.UTF8.GetBytes(text)
		cs.Write(Bytes, 0, Bytes.Length)
		cs.FlushFinalBlock()
		Dim bytes2() As Byte = ms.ToArray()
		Dim erg As String = Convert.ToBase64String(bytes2)
		cs.Close()
		AES.Clear()
		Return erg
	End Function

	''' <summary>
	''' Inverse of Verschlüsseln. Invalid Base64, input shorter than the IV, or a wrong password
	''' that breaks padding removal all return Nothing. A wrong key can still occasionally yield
	''' garbage text instead.
	''' </summary>
	Public Shared Function Entschlüsseln(ByVal text As String, ByVal Passwort As String) As String
		Try
			Dim AES As New RijndaelManaged()
			Dim Hash_AES As New MD5CryptoServiceProvider()
			Dim outstring As String
			Dim hash As Byte() = Hash_AES.ComputeHash(Encoding.UTF8.GetBytes(Passwort))
			Hash_AES.Clear()
			Dim bytes As Byte() = Convert.FromBase64String(text)
			Dim ms As New System.IO.MemoryStream(bytes)
			Dim IV(15) As Byte
			ms.Read(IV, 0, 16)
			AES.IV = IV
			AES.Key = hash
			Dim cs As New System.Security.Cryptography.CryptoStream(ms, AES.CreateDecryptor, System.Security.Cryptography.CryptoStreamMode.Read)
			Dim aBytes(CInt(ms.Length - 16)) As Byte
			Dim nCount As Integer = cs.Read(aBytes, 0, aBytes.Length)
			outstring = Encoding.UTF8.GetString(aBytes, 0, nCount)
			cs.Close()
			AES.Clear()
			Return outstring
		Catch
			Return Nothing
		End Try
	End Function

End Class

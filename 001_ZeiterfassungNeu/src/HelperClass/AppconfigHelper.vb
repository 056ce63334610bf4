Imports System.Configuration
Imports System.Reflection
Imports log4net

Namespace HelperClass
Public Class AppconfigHelper
	Private Shared ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

	''' <summary>
	''' Opens the exe's own config file, saves the value and refreshes appSettings so later reads
	''' see it. The key must already exist: for a missing key Settings(Key) is Nothing, the
	''' assignment throws, and the error is logged and rethrown.
	''' </summary>
	Public Shared Sub WriteConfigValue(Key As String, value As String)
		Try

			Dim configFile = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
			configFile.AppSettings.Settings(Key).Value = value
			configFile.Save(ConfigurationSaveMode.Minimal)
			ConfigurationManager.RefreshSection("appSettings")

		Catch ex As Exception
			log.Error(ex.Message, ex)
			Throw ex
		End Try
	End Sub
	''' <summary>
	''' Opens the config file again on each call, so values saved by WriteConfigValue are picked up.
	''' A missing key, an empty value or any read error all return Nothing.
	''' </summary>
	Public Shared Function ReadConfigValue(ByVal key As String) As String
		Try
			Dim configFile = System.Configuration.ConfigurationManager.
				OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
			Dim settings = configFile.AppSettings.Settings
			Dim keyValue = settings(key).Value

			'Jetzt das Passwort (oder was auch immer) checken
			Return If([String].IsNullOrEmpty(keyValue), Nothing, keyValue)
		Catch ex As Exception
			Return Nothing
		End Try
	End Function

	Public Shared Function ReadConfigValueAutologin() As String
		Return ReadConfigValue("autologin")
	End Function

	''' <summary>
	''' Returns 0 when the setting is missing or not an integer. Integer.Parse of Nothing or of text
	''' such as "abc" throws, and the Catch returns 0.
	''' </summary>
	Public Shared Function readSystemUserBeschaeftigte_id() As Integer
		Dim _sysuser_beschaeftigte_id As Integer = 0

		Try
			_sysuser_beschaeftigte_id = Integer.Parse(ReadConfigValue("sysuser_beschaeftigte_id"))
		Catch ex As Exception
			Return 0
		End Try
		Return _sysuser_beschaeftigte_id

	End Function

	Public Shared Function ReadScheduledJobConnectionString() As String
		Return ReadConfigValue("ScheduledJobs")
	End Function

	''' <summary>
	''' True reads the "Lohn" setting and False reads DB_Connectionstring. If "Lohn" is unset the
	''' result is Nothing and does not fall back to the main string.
	''' </summary>
	Public Shared Function ReadConnectionString(ByVal lohnbuchhaltung As Boolean) As String
		Try
			If lohnbuchhaltung = True Then
				Return ReadConfigValue("Lohn")
			End If
			Return ReadConfigValue("DB_Connectionstring")
		Catch
			Return ReadConfigValue("DB_Connectionstring")
		End Try
	End Function


	Public Shared Function ReadConnectionString() As String
		Return ReadConfigValue("DB_Connectionstring")
	End Function

	Public Shared Function ReadMinZeitenString() As String
		Return ReadConfigValue("Minuszeiten LBBuchen")
	End Function

	Public Shared Sub WriteMinZeiten2String(ByVal value As String)
		WriteConfigValue("Minuszeiten LBBuchen", value)
	End Sub


	Public Shared Function ReadAuthMode() As String
		Return ReadConfigValue("AuthMode")
	End Function

	Public Shared Function ReadDBTyp() As String
		Return ReadConfigValue("DB_Art")
	End Function

	''' <summary>
	''' Returns the same setting as ReadConnectionString().
	''' </summary>
	Public Shared Function ReadDBDataSourceString() As String
		Return ReadConfigValue("DB_Connectionstring")
	End Function
End Class
End Namespace

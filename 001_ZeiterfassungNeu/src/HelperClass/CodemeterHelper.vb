Imports System.Reflection
Imports System.Runtime.InteropServices
Imports log4net

Namespace HelperClass
Public Class CodemeterHelper
	Implements IDisposable

	Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)


	''' <summary>
	''' Serial number compared with the serial read from the opened dongle to set isSYRINEXDongle.
	''' </summary>
	Private Const SyrinexDongleId As Integer = 1354144
	Private Const FirmenCode As String = "100000"

	Private _productCodeIsValid As Boolean

	Public Property ProductCodeIsValid As Boolean
		Get
			Return _productCodeIsValid
		End Get
		Private Set(ByVal value As Boolean)
			_productCodeIsValid = value
		End Set
	End Property

	''' <summary>
	''' Shared across instances. Each successful access_cmStick overwrites it, so donglesn reports
	''' the last dongle opened by any instance.
	''' </summary>
	Private Shared _donglesn As Integer

	Public Shared ReadOnly Property donglesn() As Integer
		Get
			Return _donglesn
		End Get
	End Property


	Private Shared _isSYRINEXDongle As Boolean = False

	Private Shared _codemeterInstalled As Boolean = False

	Public ReadOnly Property CodemeterInstalled() As Boolean
		Get
			Return _codemeterInstalled
		End Get
	End Property


	Private ReadOnly _cmApi As New CodeMeter.Api
	''' <summary>
	''' Handle of the open license entry. access_cmStick replaces it, and Dispose releases it and
	''' sets it to Nothing.
	''' </summary>
	Private _hcmentry As New CodeMeter.HCMSysEntry


	Private ReadOnly Property CmApi As CodeMeter.Api
		Get
			Return _cmApi
		End Get
	End Property

	Public Shared ReadOnly Property isSYRINEXDongle() As Boolean
		Get
			Return _isSYRINEXDongle
		End Get
	End Property 'ReadonlyProperty

	''' <summary>
	''' Filled by access_cmStick. Each field is set only when the entry's SetPios mask reports it
	''' and otherwise keeps its default.
	''' </summary>
	Public Structure Dongle_Daten
		Public ProductCode As Integer
		Public ablaufdatum As DateTime
		Public FeatureMap As Long
	End Structure

	Public Sub Dispose() Implements IDisposable.Dispose
		If _hcmentry IsNot Nothing Then
			_hcmentry.Dispose()
			_hcmentry = Nothing
		End If
	End Sub 'Dispose

	Private _dd As Dongle_Daten


	''' <summary>
	''' Order matters: the installation check runs first, then the access call that sets the shared
	''' serial, and only then the serial comparison. The Integer ProductCode passes through the
	''' String parameter and comes back via CUInt.
	''' </summary>
	Public Sub New(ByVal ProductCode As Integer, Optional AccessOption As Integer = 3, Optional ByVal FeatureMap As UInteger = 0)
		Check4InstalledCodemeterSoftware()

		_productCodeIsValid = access_cmStick(ProductCode, AccessOption, FeatureMap)

		If _donglesn = SyrinexDongleId Then
			_isSYRINEXDongle = True
		Else
			_isSYRINEXDongle = False
		End If
	End Sub

	''' <summary>
	''' Opens a license entry for the fixed firm code and the given product and feature codes. A
	''' Nothing handle means no matching license and returns False. Otherwise the serial and box
	''' entry data are read and True is returned; read errors are logged and rethrown.
	''' </summary>
	Public Function access_cmStick(ByVal productcode As String, ByVal accessoption As CodeMeter.CmAccessOption, Optional featuremap As UInteger = 0) As Boolean
		Dim CmAcc As New CodeMeter.CmAccess()

		CmAcc.Ctrl = CType(0, CodeMeter.CmAccess.[Option])
		CmAcc.FirmCode = CUInt(FirmenCode)
		CmAcc.ProductCode = CUInt(productcode)
		CmAcc.FeatureCode = featuremap

		_hcmentry = _cmApi.CmAccess(accessoption, CmAcc)

		If _hcmentry Is Nothing Then
			Return False
		Else
			Try
				_donglesn = CmApi.CmGetInfo(_hcmentry, CType(1, CodeMeter.CmGetInfoOption)).SerialNumber
				Dim c As CodeMeter.CmBoxEntry = _cmApi.CmGetInfo(_hcmentry, CType(5, CodeMeter.CmGetInfoOption))

				' SetPios is a bit mask, and ANDing it with one flag, then comparing with that
				' flag, tests that single bit. For example, mask 0b101 with flag 0b100 gives
				' 0b100, so the expiry block would run.
				If (c.SetPios And CodeMeter.CmConvert.Cast(CType(1, CodeMeter.GlobalEntryOption))) = CodeMeter.CmConvert.Cast(CType(1, CodeMeter.GlobalEntryOption)) Then
					_dd.ProductCode = c.ProductCode
				End If

				If (c.SetPios And CodeMeter.CmConvert.Cast(CType(4, CodeMeter.GlobalEntryOption))) = CodeMeter.CmConvert.Cast(CType(4, CodeMeter.GlobalEntryOption)) Then
					' Builds the expiry DateTime from the dongle's fields. Out-of-range fields
					' make the constructor throw, and the Catch below logs and rethrows.
					Dim tmpdate As New DateTime(Convert.ToInt16(c.ExpirationTime.Year), Convert.ToInt16(c.ExpirationTime.Month), Convert.ToInt16(c.ExpirationTime.Day), Convert.ToInt16(c.ExpirationTime.Hours), Convert.ToInt16(c.ExpirationTime.Minutes), Convert.ToInt16(c.ExpirationTime.Seconds))
					_dd.ablaufdatum = tmpdate
				End If

				If (c.SetPios And CodeMeter.CmConvert.Cast(CType(2, CodeMeter.GlobalEntryOption))) = CodeMeter.CmConvert.Cast(CType(2, CodeMeter.GlobalEntryOption)) Then
					_dd.FeatureMap = c.FeatureMap
				End If


			Catch ex As Exception
				log.Error(ex.Message, ex)
				Throw ex
			End Try


			Return True
		End If
	End Function

	''' <summary>
	''' Sets the shared flag when the vendor key exists under HKEY_CURRENT_USER\SOFTWARE. An absent
	''' key does not reset it, so a True from an earlier instance remains.
	''' </summary>
	Public Sub Check4InstalledCodemeterSoftware()
		Dim codemeterRegkey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\WIBU-SYSTEMS")
		Try
			If codemeterRegkey IsNot Nothing Then _codemeterInstalled = True
		Catch ex As Exception
			log.Error(ex.Message, ex)
			_codemeterInstalled = False
		End Try
	End Sub

End Class
End Namespace

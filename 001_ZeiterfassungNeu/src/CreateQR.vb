Imports DevExpress.BarCodes
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraPrinting.Control
Imports Color = System.Drawing.Color
Imports System.IO

Public Class CreateQR

	''' <summary>
	''' Renders txt as a black-on-white QR bitmap in byte mode at error level Q and 72 dpi, with no
	''' caption. The binary data comes from the text in the system default encoding.
	''' </summary>
	Private Function CreateBarCode(txt As String) As Bitmap
		Dim bc As New DevExpress.BarCodes.BarCode
		bc.Symbology = Symbology.QRCode
		bc.CodeText = txt
		bc.BackColor = Color.White
		bc.ForeColor = Color.Black
		bc.RotationAngle = 0
		bc.CodeBinaryData = System.Text.Encoding.Default.GetBytes(bc.CodeText)
		bc.Options.QRCode.CompactionMode = QRCodeCompactionMode.Byte
		bc.Options.QRCode.ErrorLevel = QRCodeErrorLevel.Q
		bc.Options.QRCode.ShowCodeText = False
		bc.DpiX = 72
		bc.DpiY = 72
		Return bc.BarCodeImage
	End Function

	''' <summary>
	''' Loads the licence RTF resource into an editor and writes url over the #internURL#
	''' placeholder. It then replaces the #QR# placeholder with a QR image of the same url and opens
	''' the print preview. Every exception is swallowed, so a failure shows nothing.
	''' </summary>
	Public Shared Sub Drucken(url As String)
		Try
			Dim printControl As New DevExpress.XtraRichEdit.RichEditControl()
			printControl.RtfText = My.Resources.AppLizenz
			With printControl.Document
				Try
					.ReplaceAll("#internURL#", url, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)
				Catch ex As Exception

				End Try

				Dim cr As New CreateQR
				Dim bmp As Bitmap = cr.CreateBarCode(url)
				Dim filename As String = System.IO.Path.Combine(Application.StartupPath, "qr_temp.bmp")
				If File.Exists(filename) Then File.Delete(filename)
				Dim ms As New MemoryStream()
				' The bitmap is re-encoded as PNG in memory, and the image inserted into the
				' document is read back from that stream.
				bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
				Dim image As Image = Drawing.Image.FromStream(ms)
				bmp.Dispose()
				ms.Dispose()

				printControl.RtfText = .RtfText

				' Matches are collected before the marker text is cleared, and the first match's
				' start becomes the image position. With no #QR# marker, fguids(0) throws and the
				' outer Catch ends the method before the preview.
				Dim fguids = .FindAll("#QR#", DevExpress.XtraRichEdit.API.Native.SearchOptions.None)
				Try
					.ReplaceAll("#QR#", "", DevExpress.XtraRichEdit.API.Native.SearchOptions.None)
				Catch ex As Exception

				End Try
				printControl.Document.Images.Insert(fguids(0).Start, image)

				printControl.ShowPrintPreview()

				printControl.Dispose()
				image.Dispose()
				Try
					System.IO.File.Delete(filename)
				Catch e As Exception
				End Try
			End With
		Catch ex As Exception
		End Try

	End Sub


End Class

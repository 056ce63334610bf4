' Scales an image to a given width while keeping its aspect ratio, and writes it to disk. The
' public method asks GetSize for the proportional target size and passes it to CreateThumbnail,
' which draws a resized copy onto a white background. It then saves that copy as GIF when the
' source was GIF, and as JPEG for every other source format.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Public Class SaveResizedImage

    Public Sub SaveResizedImage(ByVal objGraphic As Image, ByVal strPath As String, ByVal intWidth As Integer) 'intwidth für Bildgröße
        Dim objImageFormat As ImageFormat = objGraphic.RawFormat
        Dim objSize As Size
        objSize = New Size 'GrafikObjekt deklarieren
        objSize = GetSize(objGraphic.Width, objGraphic.Height, intWidth) 'Grafik in die Funktion geben
        Dim objBitmap As Bitmap = CreateThumbnail(objGraphic, objSize.Width, objSize.Height) 'Grafik verkleinern

        'Prüfen ob Objectformat GIF
        If objImageFormat.Guid = ImageFormat.Gif.Guid Then
            objBitmap.Save(strPath, ImageFormat.Gif) 'als GIF Speichern
        Else
            objBitmap.Save(strPath, ImageFormat.Jpeg) 'wenn nicht als JPEG
        End If
        objBitmap.Dispose()
    End Sub

    Private Function GetSize(ByVal dblWidth As Double, ByVal dblHeight As Double, ByVal intWidth As Integer) As Size
        Dim intNewWidth As Double
        intNewWidth = intWidth
        Dim intNewHeight As Double
        ' The height follows the width ratio: an 800x600 image at width 200 gives 600*200/800 =
        ' 150, so the target is 200x150 after rounding to integers.
        intNewHeight = ((dblHeight * intNewWidth) / dblWidth)
        Return New Size(CType(intNewWidth, Integer), CType(intNewHeight, Integer)) 'größe zurück geben
    End Function

    Private Function CreateThumbnail(ByVal objGraphic As Image, ByVal lnWidth As Integer, ByVal lnHeight As Integer) As Bitmap
        Dim bmpNew As Bitmap = Nothing
        Try
            Dim bmpImage As New Bitmap(objGraphic)

            ' When the source is strictly smaller than the target in both dimensions, the plain
            ' copy is returned, so a small source is saved at its own size and not enlarged.
            If bmpImage.Width < lnWidth AndAlso bmpImage.Height < lnHeight Then
                Return bmpImage
            End If

            Dim sngWidthFactor As Decimal
            Dim lnNewWidth As Integer = 0
            Dim lnNewHeight As Integer = 0

            ' Scales by the longer side. With a size from GetSize both branches land on the
            ' target: a 600x800 portrait resized to 300x400 uses the factor 400/800 = 0.5, which
            ' gives width 300.
            If bmpImage.Width > bmpImage.Height Then
                sngWidthFactor = CDec(lnWidth) / bmpImage.Width
                lnNewWidth = lnWidth
                lnNewHeight = Convert.ToInt32(bmpImage.Height * sngWidthFactor)
            Else
                sngWidthFactor = CDec(lnHeight) / bmpImage.Height
                lnNewHeight = lnHeight
                lnNewWidth = Convert.ToInt32(bmpImage.Width * sngWidthFactor)
            End If

            'erstellt das neue Bild mit den neuen Höhen und Breiten
            bmpNew = New Bitmap(lnNewWidth, lnNewHeight)

            'erstellt das graphic aus dem neuen image
            Dim grxNew As Graphics = Graphics.FromImage(bmpNew)

            grxNew.InterpolationMode = InterpolationMode.HighQualityBicubic
            ' Filling white before drawing makes transparent areas of the source come out white in
            ' the output.
            grxNew.FillRectangle(Brushes.White, 0, 0, lnNewWidth, lnNewHeight)
            grxNew.DrawImage(bmpImage, 0, 0, lnNewWidth, lnNewHeight)
            grxNew.Dispose()

            bmpImage.Dispose()

        Catch
            ' Any failure is passed on to the caller.
            Throw
        End Try

        Return bmpNew
    End Function
End Class

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.CompilerServices

Public Module ExtendImagesAndBitmaps

    <Extension>
    Public Function ToByte(ByVal sender As Icon, Optional ByRef errorMsg As String = "") As Byte()
        Try
            Using ms As New System.IO.MemoryStream
                sender.Save(ms)
                Return ms.ToArray()
            End Using
        Catch ex As Exception
            ' On failure the method returns Nothing and errorMsg holds the exception message.
            errorMsg = ex.Message
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Convert the Image to byte array using different formats.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="errorMsg"></param>
    ''' <returns></returns>
    <Extension>
    Public Function ToByte(ByVal sender As Image, Optional ByRef errorMsg As String = "") As Byte()
        Dim retValue As Byte() = Nothing

        ' Formats are tried in this order, and each is tried only while the previous result is
        ' Nothing or empty. Raw comes first so the image keeps its own encoding. Each attempt
        ' passes _none so the inner call never falls back on its own.
        retValue = sender.ToByte(eImageFormat.Raw, eImageFormat._none, errorMsg)
        ' A failed attempt overwrites errorMsg and a later success does not clear it. A
        ' non-empty errorMsg therefore does not mean the returned array is Nothing.
        If IsNothing(retValue) OrElse retValue.Length = 0 Then
            retValue = sender.ToByte(eImageFormat.Png, eImageFormat._none, errorMsg)
        End If
        If IsNothing(retValue) OrElse retValue.Length = 0 Then
            retValue = sender.ToByte(eImageFormat.Jpeg, eImageFormat._none, errorMsg)
        End If
        If IsNothing(retValue) OrElse retValue.Length = 0 Then
            retValue = sender.ToByte(eImageFormat.MemoryBmp, eImageFormat._none, errorMsg)
        End If
        If IsNothing(retValue) OrElse retValue.Length = 0 Then
            retValue = sender.ToByte(eImageFormat.Gif, eImageFormat._none, errorMsg)
        End If
        If IsNothing(retValue) OrElse retValue.Length = 0 Then
            retValue = sender.ToByte(eImageFormat.Icon, eImageFormat._none, errorMsg)
        End If
        If IsNothing(retValue) OrElse retValue.Length = 0 Then
            retValue = sender.ToByte(eImageFormat.Exif, eImageFormat._none, errorMsg)
        End If
        If IsNothing(retValue) OrElse retValue.Length = 0 Then
            retValue = sender.ToByte(eImageFormat.Emf, eImageFormat._none, errorMsg)
        End If
        If IsNothing(retValue) OrElse retValue.Length = 0 Then
            retValue = sender.ToByte(eImageFormat.Tiff, eImageFormat._none, errorMsg)
        End If
        If IsNothing(retValue) OrElse retValue.Length = 0 Then
            retValue = sender.ToByte(eImageFormat.Wmf, eImageFormat._none, errorMsg)
        End If

        'If the imageFormat was wrong then no exception here
        Return retValue
    End Function
    ''' <summary>
    ''' Convert the image to byte array. Fallback as considers appropriate.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="fallbackImageFormat"></param>
    ''' <param name="errorMsg"></param>
    ''' <returns></returns>
    <Extension>
    Public Function ToByte(ByVal sender As Image, Optional ByVal fallbackImageFormat As eImageFormat = eImageFormat.MemoryBmp, Optional ByRef errorMsg As String = "") As Byte()
        Return sender.ToByte(eImageFormat.Raw, If(fallbackImageFormat = eImageFormat.MemoryBmp, eImageFormat.Png, fallbackImageFormat), errorMsg)
    End Function
    ''' <summary>
    ''' Convert the image to byte array. Fallback as considers appropriate.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="fallbackImageFormat"></param>
    ''' <param name="errorMsg"></param>
    ''' <returns></returns>
    <Extension>
    Public Function ToByte(ByVal sender As Image, Optional ByVal imageFormat As eImageFormat = eImageFormat.Raw, Optional ByVal fallbackImageFormat As eImageFormat = eImageFormat.MemoryBmp, Optional ByRef errorMsg As String = "") As Byte()
        Dim ms As MemoryStream = Nothing
        Try
            ms = New MemoryStream
            Try
                Select Case imageFormat
                    Case eImageFormat.Raw
                        sender.Save(ms, sender.RawFormat)
                    Case eImageFormat.Emf
                        sender.Save(ms, System.Drawing.Imaging.ImageFormat.Emf)
                    Case eImageFormat.Exif
                        sender.Save(ms, System.Drawing.Imaging.ImageFormat.Exif)
                    Case eImageFormat.Gif
                        sender.Save(ms, System.Drawing.Imaging.ImageFormat.Gif)
                    Case eImageFormat.Icon
                        sender.Save(ms, System.Drawing.Imaging.ImageFormat.Icon)
                    Case eImageFormat.Jpeg
                        sender.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case eImageFormat.MemoryBmp
                        sender.Save(ms, System.Drawing.Imaging.ImageFormat.MemoryBmp)
                    Case eImageFormat.Png
                        sender.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                    Case eImageFormat.Tiff
                        sender.Save(ms, System.Drawing.Imaging.ImageFormat.Tiff)
                    Case eImageFormat.Wmf
                        sender.Save(ms, System.Drawing.Imaging.ImageFormat.Wmf)
                    ' _none and _unknown end up here and are saved as MemoryBmp.
                    Case Else
                        sender.Save(ms, System.Drawing.Imaging.ImageFormat.MemoryBmp)
                End Select
            Catch aEx As ArgumentNullException
                ' Only an ArgumentNullException from Save leads to the fallback. The recursive
                ' call passes _unknown as its own fallback, so it recurses at most one level.
                ' When no fallback applies, execution continues and returns whatever the
                ' stream holds, which may be empty.
                If (fallbackImageFormat <> eImageFormat._none AndAlso fallbackImageFormat <> eImageFormat._unknown AndAlso fallbackImageFormat <> imageFormat) Then
                    Return sender.ToByte(fallbackImageFormat, eImageFormat._unknown, errorMsg)
                End If
            End Try
            ms.Flush()
            Return ms.ToArray()
        Catch ex As Exception
            errorMsg = ex.Message
            Return Nothing
        Finally
            ' The array was already copied by ToArray before this runs, so disposing the
            ' stream does not affect the returned value.
            If Not IsNothing(ms) Then
                Try
                    ms.Close()
                    ms.Dispose()
                Catch aEx As Exception
                End Try
                ms = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convert the Bitmap to Icon.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <returns></returns>
    <Extension>
    Public Function ToIcon(ByVal sender As Bitmap, Optional ByVal defaultIcon As Drawing.Icon = Nothing) As Drawing.Icon
        ' The defaultIcon is returned both for a Nothing bitmap and when the icon cannot be
        ' created.
        If IsNothing(sender) Then
            Return defaultIcon
        End If
        Try
            Dim retValue As Drawing.Icon = Drawing.Icon.FromHandle(sender.GetHicon)
            Return retValue
        Catch ex As Exception
            Return defaultIcon
        End Try
    End Function
    ''' <summary>
    ''' Convert the Image to Icon.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <returns></returns>
    <Extension>
    Public Function ToIcon(ByVal sender As Image) As Drawing.Icon
        ' A Nothing image fails in the Bitmap constructor before the Nothing check of the
        ' Bitmap overload is reached. That exception is not caught here.
        Using bmp As New Bitmap(sender)
            Return ExtendImagesAndBitmaps.ToIcon(bmp)
        End Using
    End Function
    ''' <summary>
    ''' Resize this bitmap to the given width, height, and quality.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="width"></param>
    ''' <param name="height"></param>
    ''' <param name="meta_title"></param>
    ''' <param name="meta_author"></param>
    ''' <param name="meta_keywords"></param>
    ''' <param name="meta_subject"></param>
    ''' <param name="smoothingMode"></param>
    ''' <param name="interpolationMode"></param>
    ''' <param name="pixelOffsetMode"></param>
    ''' <param name="compositingMode"></param>
    ''' <param name="compositingQuality"></param>
    ''' <param name="errorMsg"></param>
    ''' <returns></returns>
    <Extension>
    Public Function Resize(ByVal sender As Bitmap, ByVal width As Int32, ByVal height As Int32, Optional ByVal meta_title As String = "", Optional ByVal meta_author As String = "", Optional ByVal meta_keywords As String = "", Optional ByVal meta_subject As String = "", Optional ByVal smoothingMode As SmoothingMode = SmoothingMode.AntiAlias, Optional ByVal interpolationMode As InterpolationMode = InterpolationMode.HighQualityBicubic, Optional ByVal pixelOffsetMode As PixelOffsetMode = PixelOffsetMode.HighQuality, Optional ByVal compositingMode As CompositingMode = CompositingMode.SourceCopy, Optional ByVal compositingQuality As CompositingQuality = CompositingQuality.Default, Optional ByRef errorMsg As String = "") As Bitmap
        If IsNothing(sender) Then
            Return sender
        End If
        Try
            If Not IsNothing(sender) AndAlso (sender.GetType() Is GetType(Image) OrElse sender.GetType() Is GetType(Bitmap)) Then
                Dim img As Image = sender

                If Not IsNothing(img) Then
                    ' img is declared as Image, so this calls the Image overload and not this
                    ' Bitmap overload again. The result is copied into a new Bitmap. A Nothing
                    ' result returns the unchanged sender.
                    img = img.Resize(width, height, meta_title, meta_author, meta_keywords, meta_subject, smoothingMode, interpolationMode, pixelOffsetMode, compositingMode, compositingQuality, errorMsg)
                    If Not IsNothing(img) Then
                        Dim retValue As New Bitmap(img)
                        If Not img Is sender Then img.Dispose()
                        Return retValue
                    Else
                        Return sender
                    End If
                Else
                    Return sender
                End If
            End If
            Return sender
        Catch ex As Exception
            ' The inner Resize may already have written a message, and it is kept in
            ' preference to this one.
            If Len(errorMsg) = 0 Then errorMsg = ex.Message
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Resize this image to the given width, height, and quality.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="width"></param>
    ''' <param name="height"></param>
    ''' <param name="meta_title"></param>
    ''' <param name="meta_author"></param>
    ''' <param name="meta_keywords"></param>
    ''' <param name="meta_subject"></param>
    ''' <param name="smoothingMode"></param>
    ''' <param name="interpolationMode"></param>
    ''' <param name="pixelOffsetMode"></param>
    ''' <param name="compositingMode"></param>
    ''' <param name="compositingQuality"></param>
    ''' <param name="errorMsg"></param>
    ''' <returns></returns>
    <Extension>
    Public Function Resize(ByVal sender As Image, Optional ByVal width As Int32 = 0, Optional ByVal height As Int32 = 0, Optional ByVal meta_title As String = "", Optional ByVal meta_author As String = "", Optional ByVal meta_keywords As String = "", Optional ByVal meta_subject As String = "", Optional ByVal smoothingMode As SmoothingMode = SmoothingMode.AntiAlias, Optional ByVal interpolationMode As InterpolationMode = InterpolationMode.HighQualityBicubic, Optional ByVal pixelOffsetMode As PixelOffsetMode = PixelOffsetMode.HighQuality, Optional ByVal compositingMode As CompositingMode = CompositingMode.SourceCopy, Optional ByVal compositingQuality As CompositingQuality = CompositingQuality.Default, Optional ByRef errorMsg As String = "") As Image
        'On the first function use try..catch otherwise will catch only again the same exception..
        Try
            ' A width or height of zero or less is derived from the other side to keep the
            ' aspect ratio. When both are zero or less, the original size is kept.
            Dim size As Size = CalculateSize(sender.Size, width, height, errorMsg)
            Dim editor As ImageUtils = New ImageUtils(sender) With {.SmoothingMode = smoothingMode, .InterpolationMode = interpolationMode, .PixelOffsetMode = pixelOffsetMode, .CompositingMode = compositingMode, .CompositingQuality = compositingQuality}
            Return editor.ImageBySize(size, meta_title, meta_author, meta_keywords, meta_subject, errorMsg)
        Catch ex As Exception
            errorMsg = ex.Message
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Calculate the come up with width and height using the original ratio. Will default to original width if the requested values are less or equal to zero. (0 or negative)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="width"></param>
    ''' <param name="height"></param>
    ''' <returns></returns>
    <Extension>
    Public Function CalculateSize(ByVal sender As Size, Optional ByVal width As Integer = -1, Optional ByVal height As Integer = -1, Optional ByRef errorMsg As String = "") As Size
        If IsNothing(sender) Then
            Return sender
        End If
        Try
            Dim ratio As Double = 0

            ' When both values are positive, none of the branches runs and the requested size
            ' is used as given, ignoring the aspect ratio.
            If width <= 0 And height <= 0 Then
                width = sender.Width
                height = sender.Height
            ElseIf width > 0 And height <= 0 Then
                ' Only one side is given, so the other is scaled by the same ratio. For
                ' example 800x600 with width 400 gives ratio 2 and height 300. CInt rounds
                ' halves to even.
                ratio = sender.Width / width
                ' If sender.Width is 0, the ratio is 0 and this division gives Infinity. CInt
                ' then throws, and the catch returns the original size.
                height = CInt(sender.Height / ratio)
            ElseIf width <= 0 And height > 0 Then
                ratio = sender.Height / height
                width = CInt(sender.Width / ratio)
            End If

            Return New Size(width, height)
        Catch ex As Exception
            errorMsg = ex.Message
            Return sender
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Calculate the come up with width and height using the original ratio. Will default to original width if the requested values are less or equal to zero. (0 or negative)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="width"></param>
    ''' <param name="height"></param>
    ''' <returns></returns>
    <Extension>
    Public Function CalculateSize(ByVal sender As Bitmap, ByVal width As Integer, ByVal height As Integer, Optional ByRef errorMsg As String = "") As Size
        If IsNothing(sender) Then
            ' Nothing for a Size structure is Size.Empty (0,0), not a null value.
            Return Nothing
        Else
            Return sender.Size().CalculateSize(width, height, errorMsg)
        End If
    End Function
    ''' <summary>
    ''' Calculate the come up with width and height using the original ratio. Will default to original width if the requested values are less or equal to zero. (0 or negative)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="width"></param>
    ''' <param name="height"></param>
    ''' <returns></returns>
    <Extension>
    Public Function CalculateSize(ByVal sender As Image, ByVal width As Integer, ByVal height As Integer, Optional ByRef errorMsg As String = "") As Size
        If IsNothing(sender) Then
            ' Nothing for a Size structure is Size.Empty (0,0), not a null value.
            Return Nothing
        Else
            Return sender.Size().CalculateSize(width, height, errorMsg)
        End If
    End Function

    ''' <summary>
    ''' Concat the image on the original image. Resizing the addon image as needed.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="addOnImage"></param>
    ''' <param name="addOnPosition"></param>
    ''' <param name="addOnSize"></param>
    ''' <param name="returnMsg"></param>
    ''' <returns></returns>
    <Extension()>
    Public Function Concat(ByVal sender As Bitmap, ByVal addOnImage As Bitmap, ByVal addOnPosition As Point, ByVal addOnSize As Size, Optional ByRef returnMsg As String = "") As Bitmap
        Dim original As Bitmap = sender
        Using g As Graphics = Graphics.FromImage(original)
            ' addOnImage stays the caller's and is not disposed. The add-on is drawn onto sender
            ' itself, and the returned bitmap is that same instance. returnMsg is never set.
            g.DrawImage(addOnImage, addOnPosition.X, addOnPosition.Y, addOnSize.Width, addOnSize.Height)
            Return original
        End Using
    End Function
    ''' <summary>
    ''' Get average color of the given image.
    ''' </summary>
    ''' <param name="sender">The given image.</param>
    ''' <param name="lightenPercent">in %</param>
    ''' <param name="darkenPercent">in %</param>
    ''' <param name="returnMsg"></param>
    ''' <returns></returns>
    <Extension()>
    Public Function GetAverageColor(ByVal sender As Bitmap, Optional lightenPercent As Single = 0, Optional darkenPercent As Single = 0, Optional ByRef returnMsg As String = "") As Color
        'https://stackoverflow.com/questions/2908582/fastest-way-to-get-average-image-color
        Dim bm As Bitmap = sender
        ' The totals are Long so that the channel sums of large images do not overflow.
        Dim redTotal As Long = 0, greenTotal As Long = 0, blueTotal As Long = 0

        For x As Integer = 0 To bm.Width - 1
            For y As Integer = 0 To bm.Height - 1 Step 1
                Dim c As Color = bm.GetPixel(x, y)
                redTotal += c.R
                greenTotal += c.G
                blueTotal += c.B
            Next
        Next

        Dim total As Integer = bm.Height * bm.Width

        ' Integer division truncates each channel, e.g. a red total of 511 over 2 pixels gives
        ' 255, not 255.5. A bitmap with zero width or height makes total 0 and throws
        ' DivideByZeroException here.
        Dim averageRed As Integer = CInt(redTotal \ total)
        Dim averageGreen As Integer = CInt(greenTotal \ total)
        Dim averageBlue As Integer = CInt(blueTotal \ total)

        ' The alpha channel is not summed, so the average color is always fully opaque.
        Dim retValue As Color = System.Drawing.Color.FromArgb(averageRed, averageGreen, averageBlue)

        If Not IsNothing(retValue) Then
            ' Both adjustments can apply; lightening runs first and darkening is applied to
            ' its result.
            If lightenPercent > 0 Then
                retValue = System.Windows.Forms.ControlPaint.Light(retValue, lightenPercent)
            End If
            If darkenPercent > 0 Then
                retValue = System.Windows.Forms.ControlPaint.Dark(retValue, darkenPercent)
            End If
        End If
        Return retValue
    End Function


    Public Enum eImageFormat
        ''' <summary>
        ''' _none means "no fallback". _unknown stops a fallback call from falling back again.
        ''' Both are saved as MemoryBmp if used as the main format.
        ''' </summary>
        _none = -1
        _unknown = 0
        Emf = 1
        Exif = 2
        Gif = 3
        Icon = 4
        Jpeg = 5
        MemoryBmp = 6
        Png = 7
        Tiff = 8
        Wmf = 9
        ''' <summary>
        ''' Raw saves using the image's own RawFormat, not a fixed encoder.
        ''' </summary>
        Raw = 10
    End Enum

End Module

' Keeps one source image and produces resized copies of it. ImageBySize draws the source onto a
' new bitmap using the quality settings held in the five rendering properties, which
' SmoothGraphics copies onto the Graphics object, and then passes the result to SetMetadata. The
' properties can be changed between calls and apply to every later resize.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports veldeDor.Library.mExtenders.ExtendStrings


Public Class ImageUtils


    Private _image As Image

    Public Property SmoothingMode As SmoothingMode = SmoothingMode.AntiAlias
    Public Property InterpolationMode As InterpolationMode = InterpolationMode.HighQualityBicubic
    Public Property PixelOffsetMode As PixelOffsetMode = PixelOffsetMode.HighQuality
    ''' <summary>
    ''' SourceCopy replaces destination pixels, alpha included, instead of blending with them.
    ''' </summary>
    Public Property CompositingMode As CompositingMode = CompositingMode.SourceCopy
    Public Property CompositingQuality As CompositingQuality = CompositingQuality.Default

    Public Sub New(ByVal imageFile As Image)
        _image = imageFile
    End Sub

    Public ReadOnly Property OriginalImage() As Image
        Get
            Return _image
        End Get
    End Property

    Public Function ImageBySize(ByVal size As Size,
                               Optional ByVal meta_title As String = "",
                               Optional ByVal meta_author As String = "",
                               Optional ByVal meta_keywords As String = "",
                               Optional ByVal meta_subject As String = "",
                               Optional ByRef returnMsg As String = "") As Image

        Return ImageBySize(size.Width, size.Height,
                           meta_title,
                           meta_author,
                           meta_keywords,
                           meta_subject,
                           returnMsg)

    End Function

    ''' <summary>
    ''' Stretches the whole source to exactly width by height, so a 400x200 image asked for 100x100
    ''' is squashed, not cropped or letterboxed. The Bitmap is created before the Try, so an invalid
    ''' size such as zero throws to the caller instead of filling returnMsg. Other failures return
    ''' Nothing with the message.
    ''' </summary>
    Public Function ImageBySize(ByVal width As Integer, ByVal height As Integer,
                               Optional ByVal meta_title As String = "",
                               Optional ByVal meta_author As String = "",
                               Optional ByVal meta_keywords As String = "",
                               Optional ByVal meta_subject As String = "",
                               Optional ByRef returnMsg As String = "") As Image

        Dim bmp As New Bitmap(width, height)

        Try
            ' Using disposes the Graphics once drawing is done, before the metadata step.
            Using g = Graphics.FromImage(bmp)
                SmoothGraphics(g)
                g.DrawImage(Me.OriginalImage, 0, 0, width, height)
            End Using

            SetMetadata(bmp, meta_title, meta_author, meta_keywords, meta_subject)

        Catch ex As Exception
            returnMsg = ex.Message
            Return Nothing

        End Try

        Return bmp

    End Function

    ''' <summary>
    ''' Visits only the property items the image already has. Each of the four matched ids is paired
    ''' with one argument, converted by ExtendStrings.ToByte with "UTF8". An empty argument leaves
    ''' its item as it was.
    ''' </summary>
    Public Sub SetMetadata(ByRef image As Image, Optional ByVal title As String = "",
                               Optional ByVal author As String = "",
                               Optional ByVal keywords As String = "",
                               Optional ByVal subject As String = "")

        ' Any failing statement, such as reading PropertyItems or converting a string, is skipped,
        ' and execution goes on with the next one.
        On Error Resume Next

        Dim items As PropertyItem() = image.PropertyItems

        For Each item As System.Drawing.Imaging.PropertyItem In items

            Select Case item.Id
                Case 40091
                    If Len(title) > 0 Then item.Value = ExtendStrings.ToByte(title, "UTF8")
                Case 40093
                    If Len(author) > 0 Then item.Value = ExtendStrings.ToByte(author, "UTF8")
                Case 40094
                    If Len(keywords) > 0 Then item.Value = ExtendStrings.ToByte(keywords, "UTF8")
                Case 40095
                    If Len(subject) > 0 Then item.Value = ExtendStrings.ToByte(subject, "UTF8")
            End Select
        Next

        items = Nothing

    End Sub

    ''' <summary>
    ''' Must run before DrawImage, because these settings only affect drawing done after they are
    ''' set.
    ''' </summary>
    Private Sub SmoothGraphics(g As Graphics)
        g.SmoothingMode = SmoothingMode
        g.InterpolationMode = InterpolationMode
        g.PixelOffsetMode = PixelOffsetMode
        g.CompositingMode = CompositingMode
        g.CompositingQuality = CompositingQuality
    End Sub

End Class

Imports System.IO

Module mGraphic

    Public MScale As Long
    Public Const e_Horizontal As Long = 0
    Public Const e_Vertical As Long = 1
    Public Const TwipsMaths As Double = 14.4

    Public Enum eMeasure
        Centimeter = 1
        Inch = 2
    End Enum

    Public Enum PageOrientation
        Landscape = 1
        Portrait = 2
    End Enum

    ' The indexes of a bank layout's Labels.
    Public Enum enuObj
        [Date] = 0
        Recipent = 1
        Amount = 2
        Word1 = 3
        Word2 = 4
        SDateD1 = 5
        SDateD2 = 6
        SDateM1 = 7
        SDateM2 = 8
        SDateY1 = 9
        SDateY2 = 10
        SDateY3 = 11
        SDateY4 = 12
        Memo = 13
    End Enum
    '- Convert screen twips to pixels for the given form.
    '    Direction: 0 = horizontal, 1 = vertical
    '  Returns the number of pixels.
    Public Function fTwipsToPixels(ByVal lngTwips As Long, ByVal lngDirection As Long, ByVal varForm As Form) As Long
        Dim lngPixels As Long
        Dim g As Graphics

        ' The form's Graphics supplies that screen's DPI, so the result depends on the display the
        ' form is on.
        g = varForm.CreateGraphics

        'Determine the direction
        If lngDirection = e_Horizontal Then
            ' 1440 twips make one inch. At 96 DPI, 1440 twips give 96 pixels. Storing into a Long
            ' rounds the fractional part.
            lngPixels = (lngTwips / 1440) * g.DpiX
        Else
            lngPixels = (lngTwips / 1440) * g.DpiY
        End If
        g.Dispose()

        'Return the number of pixels
        Return lngPixels

    End Function
    ''' <summary>
    ''' Inverse of fTwipsToPixels. At 96 DPI, 96 pixels give 1440 twips.
    ''' </summary>
    Public Function fPixelsToTwips(ByVal lngPixels As Long, ByVal lngDirection As Long, ByVal varForm As Form) As Long
        Dim lngTwips As Long
        Dim g As Graphics
        g = varForm.CreateGraphics
        'Determine the direction
        If lngDirection = e_Horizontal Then
            lngTwips = (lngPixels / g.DpiX) * 1440
        Else
            lngTwips = (lngPixels / g.DpiY) * 1440
        End If
        g.Dispose()

        'Return the number of twips
        Return lngTwips

    End Function
    Public Function fTwipsToPrinter(ByVal lngTwips As Long) As Long
        'Just use the determined vertical or horizontal
        'PPI value to convert twips to pixels
        '1440 twips equals 1 inch, or 100 pixels at 100%
        'When converting values from/to twips, both directions
        'behave the same
        Dim lngPixels As Long
        ' For example, 720 twips give 50 units.
        lngPixels = (lngTwips / 1440) * 100

        'Return the number of pixels
        Return lngPixels

    End Function
    ''' <summary>
    ''' Scales the target to a fixed height of 54 and keeps the aspect ratio. A 200 x 100 image
    ''' gives a width of 108. Returns False and clears the target when the path is empty or the file
    ''' is missing.
    ''' </summary>
    Public Function InsertLogo(ByVal LogoDirectory As String, ByVal picTarget As PictureBox) As Boolean
        If LogoDirectory <> "" Then
            If File.Exists(LogoDirectory) Then
                Dim picLogo As New PictureBox
                picLogo.Image = mGraphic.GetImage(LogoDirectory)
                picLogo.SizeMode = PictureBoxSizeMode.AutoSize
                picTarget.Width = picLogo.Image.Width * (54 / picLogo.Image.Height)
                picTarget.Height = 54
                picTarget.SizeMode = PictureBoxSizeMode.StretchImage
                ' The clone lets picLogo be disposed on the next line.
                picTarget.Image = picLogo.Image.Clone
                picLogo.Dispose()
                picLogo = Nothing
                Return True
            Else
                picTarget.Image = Nothing
                LogoDirectory = ""
                Return False
            End If
        Else
            picTarget.Image = Nothing
            LogoDirectory = ""
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing for an empty or missing path. Tag keeps the image's original file format.
    ''' </summary>
    Public Function GetImage(ByVal ImgPath As String) As Image
        If ImgPath <> "" Then
            If File.Exists(ImgPath) Then
                ' GDI+ reads an image from its stream for as long as the image lives, so the image
                ' gets a copy of the file in memory, which stays open, and the file itself is closed
                ' once read, also when it holds no image.
                Dim FS As New MemoryStream(File.ReadAllBytes(ImgPath))
                Dim tImage As Image = Image.FromStream(FS)
                tImage.Tag = tImage.RawFormat
                Return tImage
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function
    Public Function SaveImage(ByVal ImgPath As String, ByVal ImgSave As Image) As Boolean
        If ImgPath <> "" Then
            Dim txTemp As New FileStream(ImgPath, FileMode.Create, FileAccess.Write, FileShare.Write)
            ImgSave.Save(txTemp, ImgSave.RawFormat)
            txTemp.Close()
            Return True
        Else
            Return False
        End If
    End Function

End Module

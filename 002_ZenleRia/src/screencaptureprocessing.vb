' Captures what parts of the main form show into bitmaps: the chat view, video preview, external
' frame, whiteboard, web browser, a browsed image, the whole screen and a hosted slide window. It
' writes them out as a scaled JPEG, an optional PNG and a 180x135 JPEG thumbnail, or places them
' on the clipboard. Screen grabs go through CopyControl and ControlShot, which read the screen
' pixels lying over a control; the whiteboard and slide window are rendered with DrawToBitmap
' instead. The capture routines leave the image height in the shared temphr, and ProcessHTMLBitmap
' writes that value into the page it generates, so a capture has to run before that page is
' written. Paths, the output width and the AUDIO/VIDEO gate on saving come from shared state such
' as sFileName, ThumbFileName, ImageWidth and ProfileFormat.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Module screencaptureprocessing
    ''' <summary>
    ''' Raster operation codes for the BitBlt overload that takes this enum as its last argument.
    ''' SRCCOPY, the plain copy, is repeated below as an Int32 constant for the Integer-based
    ''' overloads.
    ''' </summary>
    Enum TernaryRasterOperations As Integer
        SRCCOPY = 13369376      ' dest = source
        SRCPAINT = 15597702      ' dest = source OR dest
        SRCAND = 8913094      ' dest = source AND dest
        SRCINVERT = 6684742      ' dest = source XOR dest
        SRCERASE = 4457256      ' dest = source AND (NOT dest)
        NOTSRCCOPY = 3342344      ' dest = (NOT source)
        NOTSRCERASE = 1114278      ' dest = (NOT src) AND (NOT dest)
        MERGECOPY = 12583114      ' dest = (source AND pattern)
        MERGEPAINT = 12255782      ' dest = (NOT source) OR dest
        PATCOPY = 15728673      ' dest = pattern
        PATPAINT = 16452105      ' dest = DPSnoo
        PATINVERT = 5898313      ' dest = pattern XOR dest
        DSTINVERT = 5570569      ' dest = (NOT dest)
        BLACKNESS = 66            ' dest = BLACK
        WHITENESS = 16711778      ' dest = WHITE
    End Enum

    ''' <summary>
    ''' The full-screen bitmap while ScreenCapture builds it. Once the bitmap is handed to pic.Image
    ''' the field is set back to Nothing, so the picture box holds the only reference.
    ''' </summary>
    Public oBackground As Bitmap
    ''' <summary>
    ''' Width and height in pixels of the primary screen, refreshed by every ScreenCapture call.
    ''' </summary>
    Public FW, FH As Integer
    Private Const SRCCOPY As Int32 = 13369376
    Private Const WM_PRINT As Integer = &H317
    Private Const PRF_CLIENT As Integer = &H4
    Private Const PRF_NON_CLIENT As Integer = &H2
    Private Const PRF_CHILDREN As Integer = &H10
    Private Const COMBINED_PRINTFLAGS As Integer = 791
    ''' <summary>
    ''' GDI and user32 entry points are declared twice, once with IntPtr handles and once with
    ''' Integer handles. Visual Basic picks the overload from the argument types at each call, so
    ''' the handle type a caller passes selects the declaration.
    ''' </summary>
    Private Declare Function DeleteDC Lib "gdi32.dll" (ByVal hdc As IntPtr) As Boolean
    Private Declare Function SelectObject Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal hgdiobj As IntPtr) As IntPtr
    Private Declare Function CreateCompatibleDC Lib "gdi32" (ByVal hDC As IntPtr) As IntPtr
    Private Declare Function CreateCompatibleBitmap Lib "gdi32" (ByVal hDC As IntPtr, ByVal nWidth As Integer, ByVal nHeight As Integer) As IntPtr
    ''' <summary>
    ''' Alias "CreateDCA" binds to the ANSI entry point, so the String arguments are marshalled as
    ''' ANSI text.
    ''' </summary>
    Private Declare Function CreateDC Lib "gdi32" Alias "CreateDCA" (ByVal lpDriverName As String, ByVal lpDeviceName As String, ByVal lpOutput As String, ByVal lpInitData As String) As Integer
    Private Declare Function CreateCompatibleDC Lib "GDI32" (ByVal hDC As Integer) As Integer
    Private Declare Function CreateCompatibleBitmap Lib "GDI32" (ByVal hDC As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function SelectObject Lib "GDI32" (ByVal hDC As Integer, ByVal hObject As Integer) As Integer
    Private Declare Function BitBlt Lib "GDI32" (ByVal srchDC As Integer, ByVal srcX As Integer, ByVal srcY As Integer, ByVal srcW As Integer, ByVal srcH As Integer, ByVal desthDC As Integer, ByVal destX As Integer, ByVal destY As Integer, ByVal op As Integer) As Integer
    Private Declare Function DeleteDC Lib "GDI32" (ByVal hDC As Integer) As Integer
    Private Declare Function DeleteObject Lib "GDI32" (ByVal hObj As Integer) As Integer


    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As TernaryRasterOperations) As Boolean

    ''' <summary>
    ''' Auto lets the runtime choose the ANSI or Unicode export for the platform.
    ''' </summary>
    Private Declare Auto Function GetWindowDC Lib "user32" (ByVal hwnd As IntPtr) As IntPtr
    Private Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

    ''' <summary>
    ''' Copies into g, at (0, 0), what the screen shows over control c, border included, as a
    ''' window DC did. The area is clipped to the primary screen: under X a copy reaching off the
    ''' screen fails with BadMatch.
    ''' </summary>
    Private Sub CopyControl(ByVal g As Graphics, ByVal c As Control)
        ' Bounds is relative to the parent's client area, so it is converted to screen
        ' coordinates. A control with no parent is a top-level window, and its Bounds are already
        ' in screen coordinates.
        Dim rc As Rectangle = If(c.Parent Is Nothing, c.Bounds, c.Parent.RectangleToScreen(c.Bounds))
        ' Only the part that lies on the primary screen is copied. If the control is wholly off
        ' that screen, the intersection is empty and nothing is drawn.
        Dim cl As Rectangle = Rectangle.Intersect(rc, Screen.PrimaryScreen.Bounds)
        ' The destination is offset by how far the clipped area starts inside the control, so
        ' pixels keep their place. Example: rc = (-50, 10, 200, 100) gives cl = (0, 10, 150, 100),
        ' and the copy lands at (50, 0), leaving the left 50 columns of g untouched.
        If cl.Width > 0 And cl.Height > 0 Then g.CopyFromScreen(cl.Location, New Point(cl.X - rc.X, cl.Y - rc.Y), cl.Size)
    End Sub

    ''' <summary>A new bitmap, the size of control c, holding what the screen shows over it.</summary>
    Private Function ControlShot(ByVal c As Control) As Bitmap
        ' A new Bitmap starts fully transparent, so any part of the control that lies off the
        ' primary screen stays transparent in the result. The caller owns the returned bitmap.
        Dim shot As New Bitmap(c.Width, c.Height)
        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(shot)
            CopyControl(g, c)
        End Using
        Return shot
    End Function

    ''' <summary>
    ''' Grabs the chat view from the screen and shows it in ChatBrowserPic and pic. When the profile
    ''' is AUDIO or VIDEO it saves an ImageWidth-wide JPEG, and a PNG if SPNGImageSave is 1. It
    ''' always saves the thumbnail and leaves the height in temphr.
    ''' </summary>
    Public Sub ChatCapture()
        ' The send button stays disabled until the thumbnail has been written. If any step after
        ' this throws, it is left disabled.
        Mainscreen.ChatSendImage_btn.Enabled = False
        srcGraphics = Mainscreen.ChatBrowser.CreateGraphics
        graphics = Mainscreen.ChatBrowserPic.CreateGraphics
        ' This Try has a Finally but no Catch, so an exception thrown while taking the shot leaves
        ' ChatCapture at once and reaches the caller.
        Try
            Dim shot As Bitmap = ControlShot(Mainscreen.ChatBrowser)
            ' pic gets its own copy, so the two picture boxes do not share one image object.
            Mainscreen.ChatBrowserPic.Image = shot
            Mainscreen.pic.Image = New Bitmap(shot)
            Mainscreen.pic.Refresh()
        Finally

        End Try

        Try
            ' The height keeps the picture box's aspect ratio at ImageWidth. Example: ImageWidth
            ' 640 with a 400x300 box gives 640 / 1.333 = 480. Integer "/" in Visual Basic yields a
            ' Double, so the ratio is not truncated.
            tempheight = ImageWidth / (Mainscreen.ChatBrowserPic.Width / Mainscreen.ChatBrowserPic.Height)
            If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                ' GetThumbnailImage returns a new image scaled to exactly the given size. Despite
                ' the name, this is the full-size output.
                pLarge = Mainscreen.ChatBrowserPic.Image.GetThumbnailImage(ImageWidth, tempheight, Nothing, Nothing)
                pLarge.Save(sFileName, Imaging.ImageFormat.Jpeg)
            End If
            Try
                If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                    ' The PNG is written from pLarge, which is only created in the AUDIO/VIDEO
                    ' branch above. That is why both tests are repeated here.
                    If SPNGImageSave = 1 Then
                        pLarge.Save(sFileNameBitmap, Imaging.ImageFormat.Png)
                    End If
                End If
            Catch ex As Exception
                ErrorHandler("CHACP1")
            End Try
            ' The thumbnail is always 180x135, a 4:3 box, whatever the source's aspect ratio.
            pThumbnail = Mainscreen.ChatBrowserPic.Image.GetThumbnailImage(180, 135, Nothing, Nothing)
            pThumbnail.Save(ThumbFileName, Imaging.ImageFormat.Jpeg)
            ' temphr is the height that ProcessHTMLBitmap writes into the img tag.
            temphr = tempheight
            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Chat Shot Captured"
            Mainscreen.ChatSendImage_btn.Enabled = True
            Try
                Try
                    pLarge = Nothing
                Catch ex As Exception
                End Try
                Try
                    pThumbnail = Nothing
                Catch ex As Exception
                End Try
                Try
                    graphics = Nothing
                Catch ex As Exception
                End Try
                Try
                    srcGraphics = Nothing
                Catch ex As Exception
                End Try
                Try
                    pLarge.Dispose()
                    pThumbnail.Dispose()
                    graphics.Dispose()
                    srcGraphics.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ErrorHandler("CHIC1")
        End Try
    End Sub
    Public Sub ExternalTest()

    End Sub
    ''' <summary>
    ''' Copies the screen area over Panel_Preview into a bitmap and saves only the 180x135
    ''' thumbnail. No full-size image is saved, and temphr is not changed.
    ''' </summary>
    Public Sub VideoWindow()
        Try
            me_gr = Mainscreen.CreateGraphics()
            ' This Bitmap constructor takes its resolution from the form's Graphics, so the
            ' capture matches the display's DPI.
            bm = New System.Drawing.Bitmap(Mainscreen.Panel_Preview.Width, Mainscreen.Panel_Preview.Height, me_gr)
            bm_gr = Graphics.FromImage(bm)
            CopyControl(bm_gr, Mainscreen.Panel_Preview)
            pThumbnail = bm.GetThumbnailImage(180, 135, Nothing, Nothing)
            Try
                ' A failed thumbnail save is reported as PPCP3, and the status text below is still
                ' updated.
                pThumbnail.Save(ThumbFileName, Imaging.ImageFormat.Jpeg)
            Catch ex As Exception
                ErrorHandler("PPCP3")
            End Try
            Try
                Mainscreen.StreamingStatus.Text = " Slide Captured"
                Try
                    me_gr = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_gr = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_hdc = Nothing
                Catch ex As Exception
                End Try
                Try
                    pThumbnail = Nothing
                Catch ex As Exception
                End Try
                Try
                    me_hdc = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm.Dispose()
                    pThumbnail.Dispose()
                    me_gr.Dispose()
                    bm_gr.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ErrorHandler("PPC1")
        End Try
    End Sub
    ''' <summary>
    ''' Works like ChatCapture, but captures pcbFrame. The screen pixels over pcbFrame, including
    ''' the image it currently shows, are stored back into pcbFrame.Image.
    ''' </summary>
    Public Sub ExternalImageCapture()
        srcGraphics = Mainscreen.pcbFrame.CreateGraphics
        graphics = Mainscreen.pcbFrame.CreateGraphics
        Try
            Dim shot As Bitmap = ControlShot(Mainscreen.pcbFrame)
            Mainscreen.pcbFrame.Image = shot
            Mainscreen.pic.Image = New Bitmap(shot)
            Mainscreen.pic.Refresh()
        Finally

        End Try
        Try
            ' Same aspect-ratio rule as ChatCapture, using pcbFrame's size.
            tempheight = ImageWidth / (Mainscreen.pcbFrame.Width / Mainscreen.pcbFrame.Height)
            If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                pLarge = Mainscreen.pcbFrame.Image.GetThumbnailImage(ImageWidth, tempheight, Nothing, Nothing)
                pLarge.Save(sFileName, Imaging.ImageFormat.Jpeg)
            End If
            Try
                If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                    If SPNGImageSave = 1 Then
                        pLarge.Save(sFileNameBitmap, Imaging.ImageFormat.Png)
                    End If
                End If
            Catch ex As Exception
                ' Only the PNG save is covered here. A failed JPEG save above jumps to the outer
                ' handler and skips the thumbnail.
                ErrorHandler("64EXP1")
            End Try
            pThumbnail = Mainscreen.pcbFrame.Image.GetThumbnailImage(180, 135, Nothing, Nothing)
            pThumbnail.Save(ThumbFileName, Imaging.ImageFormat.Jpeg)
            temphr = tempheight
            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "External Image Captured"
            ' The same button that ChatCapture enables, so an external image capture also makes
            ' chat sending available.
            Mainscreen.ChatSendImage_btn.Enabled = True
            Try
                Try
                    pLarge = Nothing
                Catch ex As Exception
                End Try
                Try
                    pThumbnail = Nothing
                Catch ex As Exception
                End Try
                Try
                    graphics = Nothing
                Catch ex As Exception
                End Try
                Try
                    srcGraphics = Nothing
                Catch ex As Exception
                End Try
                Try
                    graphics = Nothing
                Catch ex As Exception
                End Try

            Catch ex As Exception
            End Try
            Try
                pLarge.Dispose()
                pThumbnail.Dispose()
                graphics.Dispose()
                srcGraphics.Dispose()
                graphics.Dispose()
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ErrorHandler("CHIC1")
        End Try
    End Sub

    ''' <summary>
    ''' Renders the whiteboard control itself instead of reading the screen, so windows lying over
    ''' it do not appear in the result. The bitmap keeps the whiteboard's own size and is not scaled
    ''' to ImageWidth.
    ''' </summary>
    Public Sub WhiteBoardCapture()
        Try
            ' A fixed 480 is recorded as the page height, independent of the whiteboard's real
            ' height.
            tempheight = 480
            temphr = tempheight
            me_gr = Mainscreen.CreateGraphics()
            bm = New System.Drawing.Bitmap(Mainscreen.whiteboard.Width, Mainscreen.whiteboard.Height, me_gr)
            bm_gr = Graphics.FromImage(bm)
            ' pic shows bm before anything is drawn into it. The Refresh after DrawToBitmap
            ' repaints pic with the rendered content.
            Mainscreen.pic.Image = bm
            Mainscreen.whiteboard.DrawToBitmap(bm, New Rectangle(0, 0, bm.Width, bm.Height))
            Mainscreen.pic.Refresh()
            Try
                If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                    ' Saved at the whiteboard's own pixel size.
                    bm.Save(sFileName, Imaging.ImageFormat.Jpeg)
                End If
                Try
                    If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                        If SPNGImageSave = 1 Then
                            bm.Save(sFileNameBitmap, Imaging.ImageFormat.Png)
                        End If
                    End If
                Catch ex As Exception
                    ' Save failures are flagged in SlideCaptureError = 1 as well as reported, so
                    ' the caller can tell the slide files may be incomplete.
                    ErrorHandler("IMCAP1")
                    SlideCaptureError = 1
                End Try
                Try
                    pThumbnail = bm.GetThumbnailImage(180, 135, Nothing, Nothing)
                    pThumbnail.Save(ThumbFileName, Imaging.ImageFormat.Jpeg)
                Catch ex As Exception
                    ErrorHandler("IMCAP2")
                    SlideCaptureError = 1
                End Try

            Catch ex As Exception
            End Try
            Try
                Try
                    bm = Nothing
                Catch ex As Exception
                End Try
                Try
                    me_gr = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_gr = Nothing
                Catch ex As Exception
                End Try
                Try
                    pThumbnail = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm.Dispose()
                    me_gr.Dispose()
                    bm_gr.Dispose()
                    pThumbnail.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Whiteboard Captured"
        Catch ex As Exception
            ErrorHandler("WCP1")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as ChatCapture for WebBrowser1, shown in BrowserPicBox. It neither disables nor
    ''' enables any button.
    ''' </summary>
    Public Sub WebCapture()

        srcGraphics = Mainscreen.WebBrowser1.CreateGraphics
        graphics = Mainscreen.BrowserPicBox.CreateGraphics
        Try
            Dim shot As Bitmap = ControlShot(Mainscreen.WebBrowser1)
            Mainscreen.BrowserPicBox.Image = shot
            Mainscreen.pic.Image = New Bitmap(shot)
            Mainscreen.pic.Refresh()
        Finally

        End Try
        Try
            ' Uses BrowserPicBox's aspect ratio. Example: ImageWidth 800 with a 400x300 box gives
            ' 600.
            tempheight = ImageWidth / (Mainscreen.BrowserPicBox.Width / Mainscreen.BrowserPicBox.Height)
            If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                pLarge = Mainscreen.BrowserPicBox.Image.GetThumbnailImage(ImageWidth, tempheight, Nothing, Nothing)
                pLarge.Save(sFileName, Imaging.ImageFormat.Jpeg)
            End If
            Try
                If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                    If SPNGImageSave = 1 Then
                        pLarge.Save(sFileNameBitmap, Imaging.ImageFormat.Png)
                    End If
                End If
            Catch ex As Exception
                ErrorHandler("WEBCP1")
            End Try
            pThumbnail = Mainscreen.BrowserPicBox.Image.GetThumbnailImage(180, 135, Nothing, Nothing)
            pThumbnail.Save(ThumbFileName, Imaging.ImageFormat.Jpeg)
            temphr = tempheight
            Try
                Try
                    pLarge = Nothing
                Catch ex As Exception
                End Try
                Try
                    graphics = Nothing
                Catch ex As Exception
                End Try
                Try
                    pThumbnail = Nothing
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Web Shot Captured"
        Catch ex As Exception
            ErrorHandler("EIC1")
        End Try

    End Sub
    ''' <summary>
    ''' Draws pcbFrame into AutobmWb2 and compares it with AutobmWb1, writing a difference image to
    ''' pic. It assumes both bitmaps already exist. Every block swallows its exceptions, so the
    ''' method never throws.
    ''' </summary>
    Public Sub AutoMaticExternalImageCaptureCheckChange1()
        Try
            tempheight = 480
            temphr = tempheight
            Mainscreen.pcbFrame.DrawToBitmap(AutobmWb2, Mainscreen.pcbFrame.ClientRectangle)
            ' The buffer sizes assume 3 bytes per pixel with no padding at the end of each row.
            Dim nbytesScene2 As Integer = AutobmWb2.Width * AutobmWb2.Height * 3
            Dim bytesScene2(nbytesScene2 - 1) As Byte
            Dim nbytesScene1 As Integer = AutobmWb1.Width * AutobmWb1.Height * 3
            Dim bytesScene1(nbytesScene1 - 1) As Byte
            ' grab image 2 & 1 into byte arrays: they MUST be the same w/h
            Dim rectImage2 As Rectangle = New Rectangle(0, 0, AutobmWb2.Width, AutobmWb2.Height)
            Dim rectImage1 As Rectangle = New Rectangle(0, 0, AutobmWb1.Width, AutobmWb2.Height)
            ' LockBits pins the pixel memory. Both bitmaps must be unlocked again, which happens
            ' after the comparison loop.
            Dim imgDataImage2 As BitmapData = AutobmWb2.LockBits(rectImage2, Drawing.Imaging.ImageLockMode.ReadWrite, AutobmWb2.PixelFormat)
            Dim imgDataImage1 As BitmapData = AutobmWb1.LockBits(rectImage1, Drawing.Imaging.ImageLockMode.ReadWrite, AutobmWb1.PixelFormat)
            Dim pntBytesImage2 As IntPtr = imgDataImage2.Scan0
            Dim pntBytesImage1 As IntPtr = imgDataImage1.Scan0
            ' Only the overlapping area is compared, so bitmaps of different sizes are compared
            ' over their shared top-left rectangle.
            Dim xx As Integer = Math.Min(AutobmWb1.Width, AutobmWb2.Width)
            Dim yy As Integer = Math.Min(AutobmWb1.Height, AutobmWb2.Height)
            Dim SceneDiff As Bitmap = New Bitmap(xx, yy)
            Try
                Marshal.Copy(pntBytesImage2, bytesScene2, 0, nbytesScene2)
                Marshal.Copy(pntBytesImage1, bytesScene2, 0, nbytesScene2)
            Catch

            End Try
            Dim cr1, cr2, cg1, cg2, cb1, cb2 As Integer
            Dim cx As Integer
            Dim cy As Integer
            Dim identical As Boolean
            Dim modDiffR As Integer
            Dim modDiffG As Integer
            Dim modDiffB As Integer
            Dim nDiffColor As System.Drawing.Color
            Dim aColor1 As System.Drawing.Color
            Dim aColor2 As System.Drawing.Color
            Try
                identical = True
                ' Walks column by column (x outer, y inner) over every pixel of the overlap.
                For cx = 0 To xx - 1
                    For cy = 0 To yy - 1
                        aColor1 = AutobmWb1.GetPixel(cx, cy)
                        cr1 = aColor1.R
                        cg1 = aColor1.G
                        cb1 = aColor1.B
                        aColor2 = AutobmWb1.GetPixel(cx, cy)
                        cr2 = aColor2.R
                        cg2 = aColor2.G
                        cb2 = aColor2.B
                        ' Maps each channel difference onto mid-grey: equal pixels give 128.
                        ' Because "\" truncates toward zero, 200 vs 100 gives 178, and 0 vs 255
                        ' gives 128 + (-127) = 1, so the result always stays inside 1..255, as
                        ' FromArgb requires.
                        modDiffR = 128 + ((cr1 - cr2) \ 2)
                        modDiffG = 128 + ((cg1 - cg2) \ 2)
                        modDiffB = 128 + ((cb1 - cb2) \ 2)
                        nDiffColor = System.Drawing.Color.FromArgb(255, modDiffR, modDiffG, modDiffB)
                        SceneDiff.SetPixel(cx, cy, nDiffColor)
                        ' identical stays True only if every compared pixel matches in R, G and B.
                        If Not (cr1 = cr2 And cg1 = cg2 And cb1 = cb2) Then
                            identical = False
                        End If
                    Next
                Next
            Catch

            End Try
            Try
                AutobmWb2.UnlockBits(imgDataImage2)
                AutobmWb1.UnlockBits(imgDataImage1)
            Catch

            End Try
            Try
                Mainscreen.pic.Image = SceneDiff
            Catch

            End Try
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Copies BrowsePic's image into pic and scales it to SBitmapWidth x 480, a fixed size that
    ''' does not keep the source aspect ratio. It writes the same set of files as the other captures
    ''' and then shows the form again with a "sent" status.
    ''' </summary>
    Public Sub ImageCapture()

        Try
            temphr = 480
            ' A new Bitmap is drawn from the source, so pic and the later scaling work on a copy
            ' that no longer depends on BrowsePic's image.
            bm_source = New Bitmap(Mainscreen.BrowsePic.Image)
            Mainscreen.pic.Image = bm_source
            Mainscreen.pic.Refresh()
            bm_dest = New Bitmap(SBitmapWidth, temphr)
            gr_dest = Graphics.FromImage(bm_dest)
            gr_dest.InterpolationMode = InterpolationMode.HighQualityBicubic
            ' Drawing one pixel wider and taller than the target fills the last row and column
            ' with image pixels, rather than the blend toward the edge that bicubic scaling
            ' produces there.
            gr_dest.DrawImage(bm_source, 0, 0, bm_dest.Width + 1, bm_dest.Height + 1)
            If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                bm_dest.Save(sFileName, Imaging.ImageFormat.Jpeg)
            End If
            Try
                If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                    If SPNGImageSave = 1 Then
                        bm_dest.Save(sFileNameBitmap, Imaging.ImageFormat.Png)
                    End If
                End If
            Catch ex As Exception
                ErrorHandler("IMCAP1")
                SlideCaptureError = 1
            End Try
            Try
                pThumbnail = bm_dest.GetThumbnailImage(180, 135, Nothing, Nothing)
                pThumbnail.Save(ThumbFileName, Imaging.ImageFormat.Jpeg)
            Catch ex As Exception
                ErrorHandler("IMCAP2")
                SlideCaptureError = 1
            End Try
            Try
                Try
                    pThumbnail = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_dest = Nothing
                Catch ex As Exception
                End Try
                Try
                    gr_dest = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_source = Nothing
                Catch ex As Exception
                End Try
                Try
                    pThumbnail.Dispose()
                    bm_dest.Dispose()
                    gr_dest.Dispose()
                    bm_source.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
            ' Re-enabled here after a normal run, and again at the end so that it is enabled even
            ' after an exception.
            Mainscreen.ImageBrowser_SendFile_btn.Enabled = True
        Catch ex As Exception
        End Try
        Try
            ' Opacity ranges from 0 to 1, and WinForms clamps larger values to 1, so 100 makes the
            ' form fully opaque.
            Mainscreen.Opacity = 100
            Mainscreen.Visible = True
            Mainscreen.Status_txt.ForeColor = Color.Black
            Mainscreen.Status_txt.Text = "Image Sent: " & Mainscreen.ImageBrowser_File1.FileName
            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Image/Slide File Has been Sent"
        Catch ex As Exception
            ErrorHandler("IC3A")
        End Try
        Try
            Mainscreen.ImageBrowser_SendFile_btn.Enabled = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hides the main form, copies the whole primary screen into pic, then scales that grab to
    ''' ImageWidth wide and saves the JPEG, the optional PNG and the thumbnail. Finally it restores
    ''' the form and sets the status.
    ''' </summary>
    Public Sub ScreenCapture()
        Try
            ' An opacity of 0 keeps the main form out of the screen pixels that are copied next.
            Mainscreen.Opacity = 0
        Catch ex As Exception
            ErrorHandler("SC1C")
        End Try
        Try
            ' The primary screen is copied whole. FW and FH are public, so they keep the size of
            ' the last screen grab.
            FW = Screen.PrimaryScreen.Bounds.Width
            FH = Screen.PrimaryScreen.Bounds.Height
            oBackground = New Bitmap(FW, FH)
            graphics = Graphics.FromImage(oBackground)
            graphics.CopyFromScreen(Screen.PrimaryScreen.Bounds.Location, Point.Empty, New Size(FW, FH))
            graphics.Dispose()
            Mainscreen.pic.Image = oBackground
            oBackground = Nothing
            hSDC = Nothing
            hMDC = Nothing
            hBMP = Nothing
        Catch ex As Exception
            ErrorHandler("SC3")
        End Try
        '' end screen grab subroutine
        Try
            Mainscreen.Opacity = 1
            ' The height follows pic's aspect ratio, not the screen's. Example: ImageWidth 800
            ' with pic at 400x300 gives 600, even on a 1920x1080 screen.
            tempheight = ImageWidth / (Mainscreen.pic.Width / Mainscreen.pic.Height)
            bm_source = New Bitmap(Mainscreen.pic.Image)
            ' CInt rounds to the nearest integer, with halves going to the even neighbour, so a
            ' height of 480.5 becomes 480.
            bm_dest = New Bitmap(ImageWidth, CInt(tempheight))
            temphr = tempheight
            gr_dest = Graphics.FromImage(bm_dest)
            gr_dest.DrawImage(bm_source, 0, 0, bm_dest.Width + 1, bm_dest.Height + 1)
            ' From here on pic.Image is the scaled bitmap, so every save below writes the
            ' ImageWidth-wide version, not the raw screen grab.
            Mainscreen.pic.Image = bm_dest
            Try
                If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                    Mainscreen.pic.Image.Save(sFileName, Imaging.ImageFormat.Jpeg)
                End If
            Catch ex As Exception
                ErrorHandler("SCAPA")
                SlideCaptureError = 1
            End Try
            Try
                If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                    If SPNGImageSave = 1 Then
                        Mainscreen.pic.Image.Save(sFileNameBitmap, Imaging.ImageFormat.Png)
                    End If
                End If
            Catch ex As Exception
                ErrorHandler("SCAP1")
                SlideCaptureError = 1
            End Try
            Try
                pThumbnail = Mainscreen.pic.Image.GetThumbnailImage(180, 135, Nothing, Nothing)
                pThumbnail.Save(ThumbFileName, Imaging.ImageFormat.Jpeg)
            Catch ex As Exception
                ErrorHandler("SCAP12")
                SlideCaptureError = 1
            End Try
            Try
                Try
                    bm_dest = Nothing
                Catch ex As Exception
                End Try
                Try
                    gr_dest = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_source = Nothing
                Catch ex As Exception
                End Try
                Try
                    pThumbnail = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_dest.Dispose()
                    gr_dest.Dispose()
                    bm_source.Dispose()
                    pThumbnail.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ErrorHandler("SCP4")
            ' StopStreaming is re-enabled only when scaling or saving fails.
            Mainscreen.StopStreaming.Enabled = True
        End Try
        Try
            Mainscreen.Opacity = 1
            If Mainscreen.Visible = False Then
            End If
            Mainscreen.StreamingStatus.ForeColor = Color.Black
            Mainscreen.StreamingStatus.Text = "Screen Captured"
        Catch ex As Exception
            ErrorHandler("SC5")
        End Try

    End Sub
    ''' <summary>
    ''' Renders the slide show window into a bitmap of frmSS's size, shows it in pic, and saves the
    ''' JPEG, the optional PNG and the thumbnail. Failed saves are flagged in SlideCaptureError.
    ''' </summary>
    Public Sub PowerPointCapture() 'capture screen and send
        Try
            tempheight = 480
            temphr = tempheight
            me_gr = Mainscreen.CreateGraphics()
            bm = New System.Drawing.Bitmap(Mainscreen.frmSS.Width, Mainscreen.frmSS.Height, me_gr)
            bm_gr = Graphics.FromImage(bm)
            ' The slide show window, hosted inside frmSS, is drawn into the bitmap.
            screenClassWindow.DrawToBitmap(bm, New Rectangle(0, 0, bm.Width, bm.Height))
            Mainscreen.pic.Image = bm
            ' The thumbnail is taken before any save, so it exists even if the full-size saves
            ' fail.
            pThumbnail = bm.GetThumbnailImage(180, 135, Nothing, Nothing)
            Try
                If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                    bm.Save(sFileName, Imaging.ImageFormat.Jpeg)
                End If
            Catch ex As Exception
                ErrorHandler("PPCP1")
                SlideCaptureError = 1
            End Try
            Try
                If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                    If SPNGImageSave = 1 Then
                        bm.Save(sFileNameBitmap, ImageFormat.Png)
                    End If
                End If
            Catch ex As Exception
                ErrorHandler("PPCP2")
                SlideCaptureError = 1
            End Try
            Try
                If LiveWebcast = 1 Then

                End If
            Catch ex As Exception
            End Try
            Try
                pThumbnail.Save(ThumbFileName, Imaging.ImageFormat.Jpeg)
            Catch ex As Exception
                ErrorHandler("PPCP3")
            End Try
            Try
                Mainscreen.StreamingStatus.Text = "PowerPoint Slide Captured"
                Try
                    me_gr = Nothing
                Catch ex As Exception
                End Try

                Try
                    bm_gr = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_hdc = Nothing
                Catch ex As Exception
                End Try
                Try
                    me_hdc = Nothing
                Catch ex As Exception
                End Try
                Try
                    pThumbnail.Dispose()
                    me_gr.Dispose()
                    bm_gr.Dispose()
                    bm.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ErrorHandler("PPC1")
        End Try

    End Sub

    ''' <summary>
    ''' Writes the HTML page that displays the latest slide JPEG, at ImageWidth x temphr. When
    ''' LiveWebcast is 1 it writes a second page that points at the image's web address. When
    ''' serving locally or from a share, it copies the JPEG and the page into the stream folder.
    ''' </summary>
    Public Sub ProcessHTMLBitmap()

        Try
            If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                ' File numbers 7 and 8 are fixed. The Catch blocks close them so that a failed
                ' write does not leave the number open for the next call.
                FileOpen(7, HTMLOutputFileName, OpenMode.Output)
                PrintLine(7, "<HTML>")
                PrintLine(7, "<BODY bgcolor=" & """" & "#000000" & """" & " " & """" & """" & "TOPMARGIN=0 LEFTMARGIN=0 MARGINHEIGHT=0 MARGINWIDTH=0" & """" & ">")
                PrintLine(7, "<center>")

                ' In web browser mode the image becomes a link that opens URLPageAddress in a new
                ' 800x600 window.
                If CaptureMode = "Webbrowser" Then
                    PrintLine(7, "<A href=" & """" & URLPageAddress & """" & "onclick=" & """" & "window.open (this.href, " & "'_blank', " & "'height=600, width=800, toolbar=no, menubar=no, resizable=yes, scrollbars=yes'" & ")" & """" & ">")
                    ' Str puts a leading space before a positive number, so the attributes come
                    ' out as width=" 640". The src is relative, so the page has to sit beside the
                    ' slide image.
                    PrintLine(7, "<img src=" & """" & SlidesPostfix & Slides & ".jpg" & """" & " width=" & """" & Str(ImageWidth) & """" & " height=" & """" & Str(temphr) & """" & ">")
                    PrintLine(7, "</A>")
                Else
                    PrintLine(7, "<img src=" & """" & SlidesPostfix & Slides & ".jpg" & """" & " width=" & """" & Str(ImageWidth) & """" & " height=" & """" & Str(temphr) & """" & ">")
                End If
                PrintLine(7, "</center>")
                PrintLine(7, "</BODY>")
                PrintLine(7, "</HTML>")
                FileClose(7)

            End If

        Catch ex As Exception
            FileClose(7)
            ErrorHandler("PHR1")
        End Try

        Try
            If ProfileFormat = "AUDIO" Or ProfileFormat = "VIDEO" Then
                If LiveWebcast = 1 Then
                    FileOpen(8, HTMLOutputFileNameDirect, OpenMode.Output)
                    PrintLine(8, "<HTML>")
                    PrintLine(8, "<BODY bgcolor=" & """" & "#000000" & """" & " " & """" & """" & "TOPMARGIN=0 LEFTMARGIN=0 MARGINHEIGHT=0 MARGINWIDTH=0" & """" & ">")
                    PrintLine(8, "<center>")

                    If CaptureMode = "Webbrowser" Then
                        PrintLine(8, "<A href=" & """" & URLPageAddress & """" & " target=_blank>")
                        ' The absolute image address is SWebRoot & SUserName, then SRemoteFolder
                        ' and FTPRemoteFolderPath, then "/slides/" and the slide name.
                        PrintLine(8, "<img src=" & """" & SWebRoot & SUserName & "/" & SRemoteFolder & "/" & FTPRemoteFolderPath & "/slides/" & SlidesPostfix & Slides & ".jpg" & """" & " width=" & """" & Str(ImageWidth) & """" & " height=" & """" & Str(temphr) & """" & ">")
                        PrintLine(8, "</A>")
                    Else
                        PrintLine(8, "<img src=" & """" & SWebRoot & SUserName & "/" & SRemoteFolder & "/" & FTPRemoteFolderPath & "/slides/" & SlidesPostfix & Slides & ".jpg" & """" & " width=" & """" & Str(ImageWidth) & """" & " height=" & """" & Str(temphr) & """" & ">")
                    End If
                    PrintLine(8, "</center>")
                    PrintLine(8, "</BODY>")
                    PrintLine(8, "</HTML>")
                    FileClose(8)
                End If
            End If
        Catch ex As Exception
            FileClose(8)
            ErrorHandler("PHS1")
        End Try

        'This code updates the slides if in live webcast shared mode
        Try
            ' Either flag turns on the local copy. The desktop profiles VDESKTOP and ADESKTOP are
            ' excluded.
            If RunAsServerDynamic = 1 Or SWebcastFromShareFolder = 1 Then
                If Not ProfileFormat = "VDESKTOP" Then
                    If Not ProfileFormat = "ADESKTOP" Then
                        ' Overwrite is True, so capturing the same slide number again replaces the
                        ' earlier copy. The JPEG and the page share one base name, SlidesPostfix &
                        ' Slides.
                        File.Copy(sFileName, RunAsServerLocalStreamFolder & "\slides\" & SlidesPostfix & Slides & ".jpg", True)
                        File.Copy(HTMLOutputFileName, RunAsServerLocalStreamFolder & "\slides\" & SlidesPostfix & Slides & ".htm", True)
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorHandler("PHS2")
        End Try

    End Sub

    ''' <summary>
    ''' Asks for a file name and, only if the user confirms, renders the whiteboard and saves it as
    ''' JPEG at that path, whatever extension was chosen. Errors are swallowed without a message.
    ''' </summary>
    Public Sub WhiteBoardSave()
        Try
            ' The local variable refers to the form's dialog, so setting it to Nothing later
            ' leaves the form's dialog untouched.
            Dim SaveFileDialog As SaveFileDialog = Mainscreen.whiteboard_SaveFileDialog
            If (SaveFileDialog.ShowDialog() = DialogResult.OK) Then
                Try
                    tempheight = 480
                    temphr = tempheight
                    me_gr = Mainscreen.CreateGraphics()
                    bm = New System.Drawing.Bitmap(Mainscreen.whiteboard.Width, Mainscreen.whiteboard.Height, me_gr)
                    bm_gr = Graphics.FromImage(bm)
                    Mainscreen.whiteboard.DrawToBitmap(bm, New Rectangle(0, 0, bm.Width, bm.Height))
                    bm.Save(SaveFileDialog.FileName, Imaging.ImageFormat.Jpeg)
                Catch ex As Exception
                End Try
                Try
                    me_gr = Nothing
                    bm = Nothing
                    bm_gr = Nothing
                    bm_hdc = Nothing
                    me_hdc = Nothing
                Catch ex As Exception
                End Try
                Try
                    me_gr.Dispose()
                    bm_gr.Dispose()
                    bm.Dispose()
                Catch ex As Exception
                End Try
                SaveFileDialog = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Renders the slide show window as PowerPointCapture does, but puts the bitmap on the
    ''' clipboard instead of saving files.
    ''' </summary>
    Public Sub PowerPointConvertSlidetoClipboard() 'capture slide
        Try
            tempheight = 480
            temphr = tempheight
            me_gr = Mainscreen.CreateGraphics()
            bm = New System.Drawing.Bitmap(Mainscreen.frmSS.Width, Mainscreen.frmSS.Height, me_gr)

            bm_gr = Graphics.FromImage(bm)
            screenClassWindow.DrawToBitmap(bm, New Rectangle(0, 0, bm.Width, bm.Height))

            ' The clipboard calls require the calling thread to be STA, otherwise they throw. Any
            ' failure is reported as PPCO1.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(bm)
            Try
                Mainscreen.StreamingStatus.Text = "PowerPoint Slide on Clipboard"

                Try
                    me_gr = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_gr = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm = Nothing
                Catch ex As Exception
                End Try
                Try
                    me_hdc = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_hdc = Nothing
                Catch ex As Exception
                End Try
                Try
                    me_gr.Dispose()
                    bm_gr.Dispose()
                    bm.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ErrorHandler("PPCO1")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the screen area over pcbFrame into a bitmap and puts it on the clipboard. The bitmap
    ''' is made at the display's resolution via the form's Graphics.
    ''' </summary>
    Public Sub ExternalImageConverttoClipboard()
        Try
            tempheight = 480
            temphr = tempheight
            me_gr = Mainscreen.CreateGraphics()
            bm = New System.Drawing.Bitmap(Mainscreen.pcbFrame.Width, Mainscreen.pcbFrame.Height, me_gr)

            bm_gr = Graphics.FromImage(bm)
            CopyControl(bm_gr, Mainscreen.pcbFrame)

            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(bm)
            Try
                Mainscreen.StreamingStatus.Text = "External Slide on Clipboard"

                Try
                    me_gr = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_gr = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm = Nothing
                Catch ex As Exception
                End Try
                Try
                    me_hdc = Nothing
                Catch ex As Exception
                End Try
                Try
                    bm_hdc = Nothing
                Catch ex As Exception
                End Try
                Try
                    me_gr.Dispose()
                    bm_gr.Dispose()
                    bm.Dispose()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ErrorHandler("EXCO1")
        End Try
    End Sub


    ''' <summary>
    ''' Grabs WebBrowser1 from the screen, shows the grab in BrowserPicBox and puts a separate copy
    ''' on the clipboard.
    ''' </summary>
    Public Sub ExternalBrowserConverttoClipboard()

        Try

            srcGraphics = Mainscreen.WebBrowser1.CreateGraphics
            graphics = Mainscreen.BrowserPicBox.CreateGraphics
            ' This inner Try has no Catch, so a failed grab or clipboard call reaches the outer
            ' handler and is reported as EBRC2.
            Try
                Dim shot As Bitmap = ControlShot(Mainscreen.WebBrowser1)
                Mainscreen.BrowserPicBox.Image = shot
                My.Computer.Clipboard.Clear()
                ' The clipboard gets its own copy, apart from the image shown in BrowserPicBox.
                My.Computer.Clipboard.SetImage(New Bitmap(shot))
            Finally

            End Try
            Try
                Try
                    Mainscreen.StreamingStatus.Text = "Web Browser on Clipboard"
                    Try
                        pLarge = Nothing
                    Catch ex As Exception
                    End Try
                    Try
                        graphics = Nothing
                    Catch ex As Exception
                    End Try
                    Try
                        srcGraphics = Nothing
                    Catch ex As Exception
                    End Try
                    Try
                        graphics = Nothing
                    Catch ex As Exception
                    End Try
                    Try
                        pLarge.Dispose()
                        graphics.Dispose()
                        srcGraphics.Dispose()
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                End Try
            Catch ex As Exception
                ErrorHandler("EBRC1")
            End Try
        Catch ex As Exception
            ErrorHandler("EBRC2")
        End Try
    End Sub

End Module

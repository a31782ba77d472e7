Namespace Windows
    ''' <summary>
    ''' Desktop glass through dwmapi.dll, and caption-style glowing text on it through uxtheme.dll.
    ''' Needs Windows Vista/7/8 with desktop composition.
    ''' </summary>
    Public Class DWM
        ''' <summary>Windows' MARGINS: how far the glass frame reaches into the client area.</summary>
        <StructLayout(LayoutKind.Sequential)> _
        Public Structure Margins
            ''' <summary>
            ''' Margins are marshalled in declaration order, so Left, Right, Top, Bottom must keep
            ''' the order of the native MARGINS structure; reordering the fields would widen the
            ''' wrong edge of the glass.
            ''' </summary>
            Public Left As Integer
            Public Right As Integer
            Public Top As Integer
            Public Bottom As Integer

            Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
                Me.Left = left
                Me.Right = right
                Me.Top = top
                Me.Bottom = bottom
            End Sub
        End Structure

        ''' <summary>
        ''' With PreserveSig set to False, a failing HRESULT is raised as an exception, and the
        ''' native out parameter becomes the Boolean return value.
        ''' </summary>
        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Public Shared Function DwmIsCompositionEnabled() As Boolean
        End Function

        ''' <summary>
        ''' The HRESULT comes back as a plain Integer, so callers must check it themselves; a
        ''' negative value means failure. ByRef hands the native side a pointer to the Margins
        ''' value.
        ''' </summary>
        <DllImport("dwmapi.dll")> _
        Public Shared Function DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef pMarInset As Margins) As Integer
        End Function

        ''' <summary>
        ''' RECT orders its fields Left, Top, Right, Bottom, which differs from Margins, so values
        ''' must not be copied between the two by position.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Private Structure RECT
            Public Left As Integer
            Public Top As Integer
            Public Right As Integer
            Public Bottom As Integer
        End Structure

        ''' <summary>
        ''' Only the header is passed to CreateDIBSection: a 32-bit bitmap with compression 0
        ''' carries no colour table.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Private Structure BITMAPINFOHEADER
            Public biSize As Integer
            Public biWidth As Integer
            Public biHeight As Integer
            Public biPlanes As Short
            Public biBitCount As Short
            Public biCompression As Integer
            Public biSizeImage As Integer
            Public biXPelsPerMeter As Integer
            Public biYPelsPerMeter As Integer
            Public biClrUsed As Integer
            Public biClrImportant As Integer
        End Structure

        ''' <summary>
        ''' fApplyOverlay marshals as a four-byte BOOL by default, which keeps the later fields at
        ''' their native offsets.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Private Structure DTTOPTS
            Public dwSize As Integer
            Public dwFlags As Integer
            Public crText As Integer
            Public crBorder As Integer
            Public crShadow As Integer
            Public iTextShadowType As Integer
            Public ptShadowOffset As Point
            Public iBorderSize As Integer
            Public iFontPropId As Integer
            Public iColorPropId As Integer
            Public iStateId As Integer
            Public fApplyOverlay As Boolean
            Public iGlowSize As Integer
            Public pfnDrawTextCallback As IntPtr
            Public lParam As IntPtr
        End Structure

        ''' <summary>
        ''' These flags tell DrawThemeTextEx which DTTOPTS fields to read. Fields without a flag,
        ''' such as the shadow settings, are ignored.
        ''' </summary>
        Private Const DTT_TEXTCOLOR As Integer = &H1
        Private Const DTT_GLOWSIZE As Integer = &H800
        Private Const DTT_COMPOSITED As Integer = &H2000
        Private Const SRCCOPY As Integer = &HCC0020
        Private Const GlowSize As Integer = 10

        ''' <summary>
        ''' Unicode selects the wide-character entry point. A cchText of -1 makes the function
        ''' measure the null-terminated string itself.
        ''' </summary>
        <DllImport("uxtheme.dll", CharSet:=CharSet.Unicode)> _
        Private Shared Function DrawThemeTextEx(ByVal hTheme As IntPtr, ByVal hdc As IntPtr, ByVal iPartId As Integer, ByVal iStateId As Integer, ByVal pszText As String, ByVal cchText As Integer, ByVal dwTextFlags As Integer, ByRef pRect As RECT, ByRef pOptions As DTTOPTS) As Integer
        End Function

        <DllImport("gdi32.dll")> _
        Private Shared Function CreateCompatibleDC(ByVal hdc As IntPtr) As IntPtr
        End Function

        <DllImport("gdi32.dll")> _
        Private Shared Function CreateDIBSection(ByVal hdc As IntPtr, ByRef pbmi As BITMAPINFOHEADER, ByVal iUsage As Integer, ByRef ppvBits As IntPtr, ByVal hSection As IntPtr, ByVal dwOffset As Integer) As IntPtr
        End Function

        <DllImport("gdi32.dll")> _
        Private Shared Function SelectObject(ByVal hdc As IntPtr, ByVal h As IntPtr) As IntPtr
        End Function

        <DllImport("gdi32.dll")> _
        Private Shared Function DeleteObject(ByVal ho As IntPtr) As Boolean
        End Function

        <DllImport("gdi32.dll")> _
        Private Shared Function DeleteDC(ByVal hdc As IntPtr) As Boolean
        End Function

        <DllImport("gdi32.dll")> _
        Private Shared Function BitBlt(ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal hdcSrc As IntPtr, ByVal x1 As Integer, ByVal y1 As Integer, ByVal rop As Integer) As Boolean
        End Function

        ''' <summary>
        ''' Draws the text within the bounds, laid out by the flags, with the glow that Windows
        ''' puts behind caption text on glass. The text goes into a 32-bit top-down DIB section in
        ''' a memory DC first, as composited drawing needs, and is copied from there.
        ''' </summary>
        Public Shared Sub DrawTextGlow(ByVal graphics As Graphics, ByVal text As String, ByVal font As Font, ByVal bounds As Rectangle, ByVal color As Color, ByVal flags As TextFormatFlags)
            ' GetHdc locks the Graphics until ReleaseHdc at the end, so only GDI calls may touch
            ' it in between.
            Dim destHdc As IntPtr = graphics.GetHdc()
            Dim memHdc As IntPtr = CreateCompatibleDC(destHdc)

            Dim info As New BITMAPINFOHEADER
            info.biSize = Marshal.SizeOf(info)
            info.biWidth = bounds.Width
            ' A negative height makes the DIB top-down, so row 0 is the top row. For bounds of 200
            ' by 30 the header gets a width of 200 and a height of -30.
            info.biHeight = -bounds.Height
            info.biPlanes = 1
            info.biBitCount = 32
            Dim bits As IntPtr
            ' A usage of 0 means RGB colours. The bits pointer receives the pixel memory, which
            ' this method never reads.
            Dim dib As IntPtr = CreateDIBSection(destHdc, info, 0, bits, IntPtr.Zero, 0)
            ' The previous bitmap is kept so it can be selected back before the DIB is deleted,
            ' because a GDI object must not be deleted while it is selected into a DC.
            Dim oldBitmap As IntPtr = SelectObject(memHdc, dib)
            ' ToHfont creates a GDI font that the caller owns; it is freed at the end of the
            ' method.
            Dim hFont As IntPtr = font.ToHfont()
            Dim oldFont As IntPtr = SelectObject(memHdc, hFont)

            Dim options As New DTTOPTS
            options.dwSize = Marshal.SizeOf(options)
            options.dwFlags = DTT_COMPOSITED Or DTT_GLOWSIZE Or DTT_TEXTCOLOR
            options.crText = ColorTranslator.ToWin32(color)
            options.iGlowSize = GlowSize
            ' The rectangle starts at 0,0 because the memory DC covers only the bounds; the offset
            ' to bounds.Left and bounds.Top is applied by BitBlt.
            Dim textBounds As New RECT
            textBounds.Right = bounds.Width
            textBounds.Bottom = bounds.Height

            ' Only the theme handle of the active caption is used, for its glow and text settings.
            ' The constructor throws if visual styles are unavailable.
            Dim renderer As New VisualStyles.VisualStyleRenderer(VisualStyles.VisualStyleElement.Window.Caption.Active)
            DrawThemeTextEx(renderer.Handle, memHdc, 0, 0, text, -1, CInt(flags), textBounds, options)
            ' The whole bounds-sized DIB is copied, pixels untouched by the text included.
            BitBlt(destHdc, bounds.Left, bounds.Top, bounds.Width, bounds.Height, memHdc, 0, 0, SRCCOPY)

            ' Cleanup runs in reverse: each object is deselected before it is deleted, the DC goes
            ' last, and the Graphics is unlocked only after all GDI work is done.
            SelectObject(memHdc, oldFont)
            DeleteObject(hFont)
            SelectObject(memHdc, oldBitmap)
            DeleteObject(dib)
            DeleteDC(memHdc)
            graphics.ReleaseHdc(destHdc)
        End Sub
    End Class
End Namespace

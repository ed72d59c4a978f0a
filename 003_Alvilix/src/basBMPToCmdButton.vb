' Turns a picture into toolbar button clipboard data. CopyBitmapAsButtonFace resolves a palette
' and the mask color, and CreateButtonMask renders a one-bit mask of the pixels in that color. The
' picture is then put on the clipboard, and CopyButtonMaskToClipboard copies the clipboard's
' CF_DIB data under a registered face format and adds the mask under a mask format. The screen DC
' and palette from the public method are shared by both helpers and released only after they
' return. The mask bitmap comes back by reference and the caller deletes it.
Option Strict Off
Option Explicit On 

Imports System.Runtime.InteropServices
Module basBMPToCmdButton
    
      ''' <summary>
      ''' GetObject fills this for a bitmap handle, and Len(bm) is the byte count passed with it;
      ''' only bmWidth and bmHeight are read afterwards.
      ''' </summary>
      Private Structure BITMAP
          Dim bmType As Integer
          Dim bmWidth As Integer
          Dim bmHeight As Integer
          Dim bmWidthBytes As Integer
          Dim bmPlanes As Short
          Dim bmBitsPixel As Short
          Dim bmBits As Integer
      End Structure
      
      ''' <summary>
      ''' Header of a device-independent bitmap, 40 bytes long. biSize must hold that length before
      ''' GetDIBits fills it. In the mask block it is followed by a two-entry color table of 4 bytes
      ''' each, which is why 48 bytes are reserved for header plus table.
      ''' </summary>
      Public Structure BITMAPINFOHEADER
          Dim biSize As Integer
          Dim biWidth As Integer
          Dim biHeight As Integer
          Dim biPlanes As Short
          Dim biBitCount As Short
          Dim biCompression As Integer
          Dim biSizeImage As Integer
          Dim biXPelsPerMeter As Integer
          Dim biYPelsPerMeter As Integer
          Dim biClrUsed As Integer
          Dim biClrImportant As Integer
      End Structure
      
      ' API Definitions that we need
     Private Declare Function GetObjectAPI Lib "GDI32" Alias "GetObjectA" (ByVal hObject As Integer, ByVal nCount As Integer, ByRef lpObject As BITMAP) As Integer

      Private Declare Function GetDIBits Lib "GDI32" (ByVal aHDC As Integer, ByVal hBitmap As Integer, ByVal nStartScan As Integer, ByVal nNumScans As Integer, ByRef lpBits As Integer, ByRef lpBI As BITMAPINFOHEADER, ByVal wUsage As Integer) As Integer
      Private Declare Function GetDIBits Lib "GDI32" (ByVal aHDC As Integer, ByVal hBitmap As Integer, ByVal nStartScan As Integer, ByVal nNumScans As Integer, ByRef lpBits As Integer, ByRef lpBI As Integer, ByVal wUsage As Integer) As Integer

      Private Declare Function GetDIBits Lib "GDI32" (ByVal aHDC As Integer, ByVal hBitmap As Integer, ByVal nStartScan As Integer, ByVal nNumScans As Integer, ByVal lpBits() As Byte, ByVal lpBI() As Byte, ByVal wUsage As Integer) As Integer

      Private Declare Function SetTextColor Lib "GDI32" (ByVal hDC As Integer, ByVal crColor As Integer) As Integer
      Private Declare Function BitBlt Lib "GDI32" (ByVal hDestDC As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer

      Private Declare Function CreateHalftonePalette Lib "GDI32" (ByVal hDC As Integer) As Integer
      Private Declare Function SelectPalette Lib "GDI32" (ByVal hDC As Integer, ByVal hPalette As Integer, ByVal bForceBackground As Integer) As Integer
      Private Declare Function RealizePalette Lib "GDI32" (ByVal hDC As Integer) As Integer
      Private Declare Function OleTranslateColor Lib "oleaut32.dll" (ByVal lOleColor As Integer, ByVal lHPalette As Integer, ByRef lColorRef As Integer) As Integer

      Private Declare Function CreateBitmap Lib "GDI32" (ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal nPlanes As Integer, ByVal nBitCount As Integer, ByRef lpBits As Integer) As Integer
      Private Declare Function SelectObject Lib "GDI32" (ByVal hDC As Integer, ByVal hObject As Integer) As Integer
      Private Declare Function DeleteObject Lib "GDI32" (ByVal hObject As Integer) As Integer

      Private Declare Function GetBkColor Lib "GDI32" (ByVal hDC As Integer) As Integer
      Private Declare Function SetBkColor Lib "GDI32" (ByVal hDC As Integer, ByVal crColor As Integer) As Integer
      Private Declare Function GetTextColor Lib "GDI32" (ByVal hDC As Integer) As Integer
      Private Declare Function DeleteDC Lib "GDI32" (ByVal hDC As Integer) As Integer
      Private Declare Function CreateCompatibleDC Lib "GDI32" (ByVal hDC As Integer) As Integer
      Private Declare Function CreateCompatibleBitmapByVal Lib "GDI32" (ByVal hDC As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
      Private Declare Function ReleaseDC Lib "user32" (ByVal hWnd As Integer, ByVal hDC As Integer) As Integer
      Private Declare Function GetDC Lib "user32" (ByVal hWnd As Integer) As Integer

      Public Declare Function OpenClipboard Lib "user32" (ByVal hWnd As Integer) As Integer
      Public Declare Function CloseClipboard Lib "user32" () As Integer
      Public Declare Function RegisterClipboardFormat Lib "user32" (ByVal wFormat As Integer) As Integer
      Private Declare Function RegisterClipboardFormat Lib "user32" (ByVal lpString As String) As Integer
      Public Declare Function GetClipboardData Lib "user32" (ByVal wFormat As Integer) As Integer
      Public Declare Function SetClipboardData Lib "user32" (ByVal wFormat As Integer, ByVal hMem As Integer) As Integer
      Public Declare Function EmptyClipboard Lib "user32" () As Integer
      Public Declare Function IsClipboardFormatAvailable Lib "user32" (ByVal wFormat As Integer) As Integer


      Public Declare Function GlobalAlloc Lib "kernel32" (ByVal wFlags As Integer, ByVal dwBytes As Integer) As Integer

      Public Declare Function GlobalFree Lib "kernel32" (ByVal hMem As Integer) As Integer
      Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" _
          (ByRef pDest() As Byte, ByRef pSource As BITMAPINFOHEADER, ByVal cbLength As Integer)

      Public Declare Function GlobalSize Lib "kernel32" (ByVal hMem As Integer) As Integer
      Public Declare Function GlobalLock Lib "kernel32" (ByVal hMem As Integer) As Integer
      Public Declare Function GlobalUnlock Lib "kernel32" (ByVal hMem As Integer) As Integer

      Public Declare Sub CopyMemory Lib "kernel32.dll" Alias "RtlMoveMemory" (ByVal Destination As Integer, ByVal Source As Integer, ByVal Length As Integer)

      ''' <summary>
      ''' Standard clipboard format number for a packed DIB; the system can supply this form for a
      ''' bitmap placed on the clipboard.
      ''' </summary>
      Private Const CF_DIB As Short = 8
      ''' <summary>
      ''' Clipboard blocks are allocated movable; once SetClipboardData succeeds the clipboard owns
      ''' the block, so the code frees one only when that call returns 0.
      ''' </summary>
      Private Const GMEM_DDESHARE As Short = &H2000s
      Private Const GMEM_MOVEABLE As Short = &H2s

      Public Const gIconCompressAndSave As Short = 101
      Public Const gIconCompressAndSave_d As Short = 102
      Public Const gIconCompressOptions As Short = 103
      Public Const gIconCompressOptions_d As Short = 104
      Public Const gIconHelp As Short = 105
      Public Const gIconHelp_d As Short = 106
      Public Const gIconAbout As Short = 107
      Public Const gIconAbout_d As Short = 108
      Public Const gIconRegister As Short = 109
      Public Const gIconRegister_d As Short = 110

    ''' <summary>
    ''' Raises error 481 when the picture or its handle is missing. Otherwise it puts the picture on
    ''' the clipboard and then adds the face and mask formats written by CopyButtonMaskToClipboard.
    ''' </summary>
    Public Sub CopyBitmapAsButtonFace(ByVal picSource As stdole.StdPicture, ByVal clrMaskColor As Color)
        Dim bNeedToReleasePalette As Boolean
        Dim hbmMask As Integer
        Dim hdcTarget As Integer
        Dim hPal As Integer
        Dim nMaskColor As Integer

        If picSource Is Nothing Then Err.Raise(481) : Exit Sub
        If picSource.Handle = 0 Then Err.Raise(481) : Exit Sub

        'GET THE PALETTE AT 16-COLOR OR LESS
        hdcTarget = GetDC(0)
        ' The picture's own palette is used when present; otherwise a halftone palette for the
        ' screen DC is created and flagged, so only that one is deleted at the end.
        hPal = picSource.hPal
        If (hPal = 0) Then
            hPal = CreateHalftonePalette(hdcTarget)
            bNeedToReleasePalette = True
        End If
        ' The OLE color is turned into a plain COLORREF against the chosen palette, so it can be
        ' compared with pixel values in the mask step.
        OleTranslateColor(ColorTranslator.ToOle(clrMaskColor), hPal, nMaskColor)

        System.Windows.Forms.Application.DoEvents()
        'CREATE A ONE-BIT MASK FROM THE ORIGINALS
        CreateButtonMask(picSource.Handle, nMaskColor, hdcTarget, hPal, hbmMask)

        System.Windows.Forms.Application.DoEvents()
        'CLEAR THE CLIPBOARD AND COPY THE STANDARD PICTURE TO IT
        System.Windows.Forms.Clipboard.SetDataObject(System.Drawing.Image.FromHbitmap(New IntPtr(picSource.Handle)), True)
        System.Windows.Forms.Application.DoEvents()
        'COPY THE MASK TO THE CLIPBOARD
        System.Windows.Forms.Application.DoEvents()
        MessageBox.Show("4")
        ' This must follow the clipboard copy of the picture, because the helper takes whatever
        ' CF_DIB data the clipboard holds at this moment as the button face.
        CopyButtonMaskToClipboard(hbmMask, hdcTarget)
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
        MessageBox.Show("5")

        'CLEAN UP
        DeleteObject(hbmMask)
        If bNeedToReleasePalette = True Then DeleteObject(hPal)
        ReleaseDC(0, hdcTarget)
        System.Windows.Forms.Application.DoEvents()
    End Sub
      
      ''' <summary>
      ''' GDI's color-to-monochrome BitBlt rule maps pixels equal to the source DC's background
      ''' color to white (1) and all others to black (0); the result is stored in a new bitmap of
      ''' the source's size. The caller owns hbmMask. On an out-of-range size it returns without
      ''' creating one.
      ''' </summary>
      Private Sub CreateButtonMask(ByVal hbmSource As Integer, ByVal nMaskColor As Integer, ByVal hdcTarget As Integer, ByVal hPal As Integer, ByRef hbmMask As Integer)
          
          Dim bm As BITMAP
          Dim hbmOld As Integer
          Dim hbmOldMemDC As Integer
          Dim hMaskDC As Integer
          Dim hPalOld As Integer
          Dim hMemDC As Integer
          
          Const SRCCOPY As Integer = &HCC0020
      
          GetObjectAPI(hbmSource, Len(bm), bm)
          
          ' A failed GetObject leaves bm zeroed and also exits here, before any DC exists, so
          ' nothing needs cleanup.
          If (bm.bmWidth < 1 Or bm.bmWidth > 30000) Then Exit Sub
          If (bm.bmHeight < 1 Or bm.bmHeight > 30000) Then Exit Sub
          
          hMemDC = CreateCompatibleDC(hdcTarget)
          
          hPalOld = SelectPalette(hMemDC, hPal, True)
          RealizePalette(hMemDC)
          
          hbmOld = SelectObject(hMemDC, hbmSource)
          hbmMask = CreateBitmap(bm.bmWidth, bm.bmHeight, 1, 1, 0)
          hMaskDC = CreateCompatibleDC(hdcTarget)
          hbmOldMemDC = SelectObject(hMaskDC, hbmMask)
          
          ' The background color decides which pixels turn white. For example, with a magenta mask
          ' color every magenta pixel becomes 1 and every other pixel 0.
          SetBkColor(hMemDC, nMaskColor)

          SetTextColor(hMemDC, ColorTranslator.ToOle(Color.White))
      
          BitBlt(hMaskDC, 0, 0, bm.bmWidth, bm.bmHeight, hMemDC, 0, 0, SRCCOPY)
      
          ' Each DC gets its original bitmap and palette back before it is deleted, so hbmMask and
          ' hbmSource outlive the DCs.
          SelectObject(hMaskDC, hbmOldMemDC)
          DeleteDC(hMaskDC)
          
          SelectObject(hMemDC, hbmOld)
      
          SelectPalette(hMemDC, hPalOld, True)
          DeleteDC(hMemDC)
      End Sub
      
      ''' <summary>
      ''' Opens the clipboard and republishes a copy of its CF_DIB data under the face format. It
      ''' then builds a packed DIB of the mask (48 bytes of header and color table, then the bits)
      ''' under the mask format. Any exception closes the clipboard and is shown in a message box.
      ''' </summary>
      Private Sub CopyButtonMaskToClipboard(ByVal hbmMask As Integer, ByVal hdcTarget As Integer)
          
          Dim bi As BITMAPINFOHEADER
          Dim bDI() As Byte 'dest info header
          Dim bB() As Byte 'data info
          Dim lLength As Integer 'size of global mem
          Dim hMem, hMemory As Integer 'global memory
          Dim lpMemory As Integer 'memory location pointer
          Dim nResult As Integer 'result of memory ops
          Dim ClipFmtFace As Integer 'clipboard format
          Dim ClipFmtMask As Integer 'clipboard format
          Dim hDIB As Integer
          Dim lpDIB As Integer 'dest memory location pointer
      
          bi.biSize = Len(bi)
          MessageBox.Show("11")
          
          Try
            ' Get the bitmap info
            nResult = GetDIBits(hdcTarget, hbmMask, 0, 0, 0, bi, 0)
            MessageBox.Show("11_1_1")
            ' Get the actual bitmap bits
            Dim bHandle As GCHandle = GCHandle.Alloc(bi, GCHandleType.Pinned)
            MessageBox.Show("11_1_1")
            ReDim bDI(47)
            Marshal.Copy(bHandle.AddrOfPinnedObject(), bDI, 0, Len(bi))
            MessageBox.Show("11_1_1")
            bHandle.Free()
            
            MessageBox.Show("12")
            ' The mask was made by CreateBitmap with one plane and one bit per pixel, so any other
            ' bit count or an empty image ends here, before the clipboard is opened.
            If (bi.biBitCount <> 1) Then Return
            If (bi.biSizeImage < 1) Then Return
            
            MessageBox.Show("13")
            'keep these bytes
            lLength = bi.biSizeImage
            'redim my bytes to hold the excess needed
            ReDim Preserve bB(lLength + 4)
      
            ' bB holds biSizeImage plus five bytes. For example, a 16x15 mask pads each row to 4
            ' bytes, so biSizeImage is 60 and bB has 65 elements.
            MessageBox.Show("14")
            'be ready to clear the clipboard
            If OpenClipboard(0) = 0 Then Return
              
            MessageBox.Show("15")
            'set the name of the clipboard formats
            ClipFmtFace = RegisterClipboardFormat("Toolbar Button Face")
            ClipFmtMask = RegisterClipboardFormat("Toolbar Button Mask")
                
            'copy the global memory bit from the clipboard
            MessageBox.Show("16")
            hMem = GetClipboardData(CF_DIB)
            If hMem Then
                hMemory = GlobalSize(hMem)
                ' The face is copied into a new block of the same size, because the handle from
                ' GetClipboardData belongs to the clipboard.
                hDIB = GlobalAlloc(GMEM_MOVEABLE Or GMEM_DDESHARE, hMemory)
                If hDIB Then
                    lpMemory = GlobalLock(hMem)
                    lpDIB = GlobalLock(hDIB)
                    CopyMemory(lpDIB, lpMemory, hMemory)
                    nResult = GlobalUnlock(hDIB)
                    nResult = GlobalUnlock(hMem)
                    'put it back as button face
                    nResult = SetClipboardData(ClipFmtFace, hDIB)
                    If nResult = 0 Then
                        nResult = GlobalFree(hDIB)
                    End If
                End If
            End If

            MessageBox.Show("17")
            ' This second call fills bB with the mask bits and bDI with the header plus its two
            ' color table entries.
            nResult = GetDIBits(hdcTarget, hbmMask, 0, bi.biSizeImage, bB, bDI, 0)
        
            MessageBox.Show("18")
            ' The block is laid out as a packed DIB, with header and color table first and the
            ' bits at offset 48. In the 16x15 example that is 108 bytes written into a 110-byte
            ' block.
            hMem = GlobalAlloc(GMEM_MOVEABLE Or GMEM_DDESHARE, bi.biSizeImage + 50)
            If (hMem) Then
                lpMemory = GlobalLock(hMem)
                Marshal.Copy(bDI, 0, New IntPtr(lpMemory), 48)
                Marshal.Copy(bB, 0, New IntPtr(lpMemory + 48), bi.biSizeImage)
                nResult = GlobalUnlock(hMem)
        
                'put out the bits
                nResult = SetClipboardData(ClipFmtMask, hMem)
                If nResult = 0 Then
                    nResult = GlobalFree(hMem)
                End If
            End If
            MessageBox.Show("19")
            nResult = CloseClipboard()

        Catch ex As Exception
            CloseClipboard()
            MessageBox.Show(ex.Message + " Ferlo " + ex.ToString)
        End Try
    End Sub

End Module

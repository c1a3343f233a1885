' Stand-in for Patagames Pdfium.Net: the DllImport layer through which all PDF work is handed to PDFium (libpdfium from bblanchon.PDFium.Linux; Mono finds it through Patagames.Pdf.dll.config).
Imports System.Runtime.InteropServices

Namespace Patagames.Pdf
    Friend Module Native
        Private Const Lib_ As String = "pdfium"

        <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
        Friend Delegate Function WriteBlockDelegate(self As IntPtr, data As IntPtr, size As UIntPtr) As Integer

        <StructLayout(LayoutKind.Sequential)>
        Friend Structure FPDF_FILEWRITE
            Public version As Integer
            Public WriteBlock As WriteBlockDelegate
        End Structure

        <DllImport(Lib_)> Friend Sub FPDF_InitLibrary()
        End Sub
        <DllImport(Lib_)> Friend Function FPDF_LoadMemDocument(data As IntPtr, size As Integer, password As String) As IntPtr
        End Function
        <DllImport(Lib_)> Friend Sub FPDF_CloseDocument(doc As IntPtr)
        End Sub
        <DllImport(Lib_)> Friend Function FPDF_GetLastError() As UIntPtr
        End Function
        <DllImport(Lib_)> Friend Function FPDF_GetPageCount(doc As IntPtr) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDF_LoadPage(doc As IntPtr, index As Integer) As IntPtr
        End Function
        <DllImport(Lib_)> Friend Sub FPDF_ClosePage(page As IntPtr)
        End Sub
        <DllImport(Lib_)> Friend Function FPDF_GetPageSizeByIndexF(doc As IntPtr, index As Integer, ByRef size As Drawing.SizeF) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDF_GetPageWidthF(page As IntPtr) As Single
        End Function
        <DllImport(Lib_)> Friend Function FPDF_GetPageHeightF(page As IntPtr) As Single
        End Function
        <DllImport(Lib_)> Friend Function FPDF_GetMetaText(doc As IntPtr, tag As String, buffer As Byte(), buflen As UIntPtr) As UIntPtr
        End Function
        <DllImport(Lib_)> Friend Function FPDF_SaveAsCopy(doc As IntPtr, ByRef fileWrite As FPDF_FILEWRITE, flags As UIntPtr) As Integer
        End Function

        <DllImport(Lib_)> Friend Function FPDFBitmap_CreateEx(width As Integer, height As Integer, format As Integer, firstScan As IntPtr, stride As Integer) As IntPtr
        End Function
        <DllImport(Lib_)> Friend Function FPDFBitmap_FillRect(bitmap As IntPtr, left As Integer, top As Integer, width As Integer, height As Integer, color As UIntPtr) As Integer
        End Function
        <DllImport(Lib_)> Friend Sub FPDFBitmap_Destroy(bitmap As IntPtr)
        End Sub
        <DllImport(Lib_)> Friend Sub FPDF_RenderPageBitmap(bitmap As IntPtr, page As IntPtr, x As Integer, y As Integer, sizeX As Integer, sizeY As Integer, rotate As Integer, flags As Integer)
        End Sub
        <DllImport(Lib_)> Friend Function FPDF_DeviceToPage(page As IntPtr, x As Integer, y As Integer, sizeX As Integer, sizeY As Integer, rotate As Integer, deviceX As Integer, deviceY As Integer, ByRef pageX As Double, ByRef pageY As Double) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDF_PageToDevice(page As IntPtr, x As Integer, y As Integer, sizeX As Integer, sizeY As Integer, rotate As Integer, pageX As Double, pageY As Double, ByRef deviceX As Integer, ByRef deviceY As Integer) As Integer
        End Function

        <DllImport(Lib_)> Friend Function FPDFText_LoadPage(page As IntPtr) As IntPtr
        End Function
        <DllImport(Lib_)> Friend Sub FPDFText_ClosePage(textPage As IntPtr)
        End Sub
        <DllImport(Lib_)> Friend Function FPDFText_CountChars(textPage As IntPtr) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDFText_GetText(textPage As IntPtr, start As Integer, count As Integer, result As UShort()) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDFText_GetCharIndexAtPos(textPage As IntPtr, x As Double, y As Double, xTolerance As Double, yTolerance As Double) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDFText_CountRects(textPage As IntPtr, start As Integer, count As Integer) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDFText_GetRect(textPage As IntPtr, index As Integer, ByRef left As Double, ByRef top As Double, ByRef right As Double, ByRef bottom As Double) As Integer
        End Function
        <DllImport(Lib_, CharSet:=CharSet.Unicode)> Friend Function FPDFText_FindStart(textPage As IntPtr, findWhat As String, flags As UIntPtr, start As Integer) As IntPtr
        End Function
        <DllImport(Lib_)> Friend Function FPDFText_FindNext(search As IntPtr) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDFText_GetSchResultIndex(search As IntPtr) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDFText_GetSchCount(search As IntPtr) As Integer
        End Function
        <DllImport(Lib_)> Friend Sub FPDFText_FindClose(search As IntPtr)
        End Sub

        <DllImport(Lib_)> Friend Function FPDFText_LoadStandardFont(doc As IntPtr, font As String) As IntPtr
        End Function
        <DllImport(Lib_)> Friend Function FPDFPageObj_CreateTextObj(doc As IntPtr, font As IntPtr, size As Single) As IntPtr
        End Function
        <DllImport(Lib_, CharSet:=CharSet.Unicode)> Friend Function FPDFText_SetText(textObject As IntPtr, text As String) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDFPageObj_SetFillColor(obj As IntPtr, r As UInteger, g As UInteger, b As UInteger, a As UInteger) As Integer
        End Function
        <DllImport(Lib_)> Friend Function FPDFPageObj_SetStrokeColor(obj As IntPtr, r As UInteger, g As UInteger, b As UInteger, a As UInteger) As Integer
        End Function
        <DllImport(Lib_)> Friend Sub FPDFPageObj_Transform(obj As IntPtr, a As Double, b As Double, c As Double, d As Double, e As Double, f As Double)
        End Sub
        <DllImport(Lib_)> Friend Sub FPDFPage_InsertObject(page As IntPtr, obj As IntPtr)
        End Sub
        <DllImport(Lib_)> Friend Function FPDFPage_GenerateContent(page As IntPtr) As Integer
        End Function

        <DllImport(Lib_)> Friend Function FPDFBookmark_GetFirstChild(doc As IntPtr, bookmark As IntPtr) As IntPtr
        End Function
        <DllImport(Lib_)> Friend Function FPDFBookmark_GetNextSibling(doc As IntPtr, bookmark As IntPtr) As IntPtr
        End Function
        <DllImport(Lib_)> Friend Function FPDFBookmark_GetTitle(bookmark As IntPtr, buffer As Byte(), buflen As UIntPtr) As UIntPtr
        End Function
        <DllImport(Lib_)> Friend Function FPDFBookmark_GetDest(doc As IntPtr, bookmark As IntPtr) As IntPtr
        End Function
        <DllImport(Lib_)> Friend Function FPDFDest_GetDestPageIndex(doc As IntPtr, dest As IntPtr) As Integer
        End Function

        ''' <summary>Reads a UTF-16LE string that PDFium writes through a (buffer, length) call pair.</summary>
        Friend Function ReadUtf16(fetch As Func(Of Byte(), UIntPtr, UIntPtr)) As String
            Dim len As Integer = CInt(fetch(Nothing, UIntPtr.Zero).ToUInt64())
            If len <= 2 Then Return String.Empty
            Dim buf(len - 1) As Byte
            fetch(buf, New UIntPtr(CULng(len)))
            Return Text.Encoding.Unicode.GetString(buf, 0, len - 2)
        End Function

        ''' <summary>Renders a PDFium page into a 32-bit GDI+ bitmap (white background).</summary>
        Friend Function RenderPage(page As IntPtr, width As Integer, height As Integer, rotate As Integer, flags As Integer, back As Drawing.Color) As Drawing.Bitmap
            Dim bmp As New Drawing.Bitmap(Math.Max(1, width), Math.Max(1, height), Drawing.Imaging.PixelFormat.Format32bppArgb)
            Dim data = bmp.LockBits(New Drawing.Rectangle(0, 0, bmp.Width, bmp.Height), Drawing.Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
            Try
                Dim hBitmap = FPDFBitmap_CreateEx(bmp.Width, bmp.Height, 4, data.Scan0, data.Stride)
                FPDFBitmap_FillRect(hBitmap, 0, 0, bmp.Width, bmp.Height, New UIntPtr(CUInt(back.ToArgb() And &HFFFFFFFFL)))
                FPDF_RenderPageBitmap(hBitmap, page, 0, 0, bmp.Width, bmp.Height, rotate, flags)
                FPDFBitmap_Destroy(hBitmap)
            Finally
                bmp.UnlockBits(data)
            End Try
            Return bmp
        End Function
    End Module
End Namespace

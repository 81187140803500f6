' Classifies a file into a ViewerType, first by its extension and, when the extension is not
' listed, by sniffing its content. GetViewerForFile is the public entry point. Unlisted extensions
' pass to _GetViewerForFileByMime, which reads up to 256 bytes and hands them to
' _GetMimeFromBytes. That function asks the urlmon FindMimeFromData routine for a MIME string, and
' the caller matches that string against a fixed list. No state is kept between calls.
Imports System.Runtime.InteropServices
Public Class MimeType
    ''' <summary>
    ''' FileError and Unsupported come only from content sniffing. Extension matching always returns
    ''' one of the other members.
    ''' </summary>
    Public Enum ViewerType
        FileError
        Image
        Word
        Excel
        PDF
        Text
        Html
        Xml
        Rtf

        Unsupported
    End Enum

    ''' <summary>
    ''' The MIME string comes back through ppwzMimeOut as native memory that the caller must release
    ''' with FreeCoTaskMem. SizeParamIndex tells the marshaller that cbSize gives the buffer length.
    ''' </summary>
    <DllImport("urlmon.dll", CharSet:=CharSet.Unicode, ExactSpelling:=True _
     )> _
    Private Shared Function FindMimeFromData(ByVal pBC As System.IntPtr, _
        <MarshalAs(UnmanagedType.LPWStr)> ByVal pwzUrl As String, _
        <MarshalAs(UnmanagedType.LPArray, ArraySubType:=UnmanagedType.I1, SizeParamIndex:=3)> ByVal pBuffer As Byte(), _
        ByVal cbSize As Integer, _
        <MarshalAs(UnmanagedType.LPWStr)> ByVal pwzMimeProposed As String, _
        ByVal dwMimeFlags As Integer, _
        ByRef ppwzMimeOut As IntPtr, _
        ByVal dwReserved As Integer _
    ) As Integer

    End Function

    Public Shared Function GetViewerForFile(ByVal strFileName As String) As Bridator.Framework.Base.Serv_B2B.MimeType.ViewerType
        ' Matching ignores case, so "report.Xlsx" gives ".XLSX" and then Excel. A name with no
        ' extension gives an empty string and falls through to the content check.
        Select Case System.IO.Path.GetExtension(strFileName).ToUpper

            Case ".XLS", ".XLSX", ".CSV"
                Return MimeType.ViewerType.Excel
            Case ".HTM", ".HTML", ".XHT", ".XHTML"
                Return MimeType.ViewerType.Html
            Case ".GIF", ".JPG", ".JPEG", ".JP2", ".JPE", ".BMP", ".ICO", ".IEF", ".MAC", ".SVG", ".PBM", ".PGM", ".PCT", ".PICT", ".PIC", ".PNTG", ".PNM", ".PNG", ".PNT", ".PPM", ".QTI", ".QTIF", ".CGM", ".RAS", ".RGB", ".DJV", ".DJVU", ".TIF", ".IFF", ".WBMP", ".XBM", ".XPM", ".XWD"
                Return MimeType.ViewerType.Image
            Case ".PDF"
                Return MimeType.ViewerType.PDF
            Case ".RTF", ".RTX"
                Return MimeType.ViewerType.Rtf
            Case ".TXT", ".ETX", ".ASC", ".SGML", ".SGM", ".TSV"
                Return MimeType.ViewerType.Text
            Case ".DOC", ".DOCX"
                Return MimeType.ViewerType.Word
            Case ".XML", ".XSL", ".XSLT"
                Return MimeType.ViewerType.Xml
            Case Else
                Return _GetViewerForFileByMime(strFileName)
        End Select

    End Function
    Private Shared Function _GetViewerForFileByMime(ByVal strFileName As String) As Bridator.Framework.Base.Serv_B2B.MimeType.ViewerType

        ' A missing or empty file gives FileError. Unsupported means the file was read but bridator
        ' type was not recognised.
        If Not IO.File.Exists(strFileName) Then
            Return ViewerType.FileError
        End If

        Dim FileData As New IO.FileInfo(strFileName)
        If FileData.Length = 0 Then
            Return ViewerType.FileError
        End If

        ' An upper bound of 256 gives 257 elements, and only the first 256 are filled.
        Dim abytesFileData As Byte() = New Byte(256) {}

        Try

            Dim IstreamForFileData As IO.FileStream = IO.File.OpenRead(strFileName)

            ' In a file shorter than 256 bytes the buffer is cut to the bytes read, so only those
            ' bytes are sniffed.
            Dim iBytesRead As Integer = IstreamForFileData.Read(abytesFileData, 0, 256)
            ' For a 100-byte file, iBytesRead is 100, so the array keeps indices 0 to 99.
            ReDim Preserve abytesFileData(iBytesRead - 1)
            IstreamForFileData.Close()

        Catch Expt As Exception

            ' A failure to open or read the file is reported the same way as a missing file.
            Return ViewerType.FileError

        End Try

        If abytesFileData Is Nothing Then Return ViewerType.FileError

        Dim pchType As String = _GetMimeFromBytes(abytesFileData)

        ' Only the listed MIME strings map to a viewer. RTF content maps to Text here, while the
        ' .RTF extension maps to Rtf. The "None" default and any other type give Unsupported.
        Select Case pchType.ToUpper
            Case "APPLICATION/VND.MS-EXCEL"
                Return MimeType.ViewerType.Excel
            Case "TEXT/HTML", "APPLICATION/XHTML+XML"
                Return MimeType.ViewerType.Html
            Case "IMAGE/BMP", "IMAGE/CGM", "IMAGE/VND.DJVU", "IMAGE/GIF", "IMAGE/X-ICON", "IMAGE/IEF", "IMAGE/JP2", "IMAGE/JPEG", "IMAGE/X-MACPAINT", "IMAGE/X-PORTABLE-BITMAP", "IMAGE/PICT", "IMAGE/X-PORTABLE-ANYMAP", "IMAGE/X-PORTABLE-PIXMAP", "IMAGE/X-PORTABLE-GRAYMAP", "IMAGE/PNG", "IMAGE/X-QUICKTIME", "IMAGE/X-CMU-RASTER", "IMAGE/X-RGB", "IMAGE/TIFF", "IMAGE/SVG+XML", "IMAGE/VND.WAP.WBMP", "IMAGE/X-XBITMAP", "IMAGE/X-XWINDOWDUMP"
                Return MimeType.ViewerType.Image
            Case "APPLICATION/PDF"
                Return MimeType.ViewerType.PDF
            Case "TEXT/PLAIN", "TEXT/X-SETEXT", "TEXT/RTF", "TEXT/RICHTEXT", "TEXT/SGML", "TEXT/TAB-SEPARATED-VALUES"
                Return MimeType.ViewerType.Text
            Case "APPLICATION/MSWORD"
                Return MimeType.ViewerType.Word
            Case "TEXT/XML", "APPLICATION/XML", "APPLICATION/XSLT+XML"
                Return MimeType.ViewerType.Xml
            Case Else
                Return MimeType.ViewerType.Unsupported
        End Select

    End Function

    Private Shared Function _GetMimeFromBytes(ByVal abytData As Byte()) As String

        ' The caller already trims the data to at most 256 bytes, so this normally equals the
        ' array length.
        Dim lDataSize As Integer = Math.Min(256, abytData.Length)
        Dim pchDefault As String = "None"
        Dim pchMime As String

        Dim mimePtr As IntPtr = IntPtr.Zero
        Try
            ' The returned status code is ignored. With no URL, no proposed type and zero flags,
            ' the result rests on the bytes alone. If mimePtr is still zero, PtrToStringUni
            ' returns Nothing and "None" is used.
            FindMimeFromData(IntPtr.Zero, Nothing, abytData, lDataSize, Nothing, 0, mimePtr, 0)
            pchMime = Marshal.PtrToStringUni(mimePtr)

            If String.IsNullOrEmpty(pchMime) Then pchMime = pchDefault

            Return pchMime

        Catch ex As AccessViolationException
            ' An access violation raised by the native call becomes "None", which the caller maps
            ' to Unsupported.
            Return pchDefault
        Finally
            'need to free the memory again
            If mimePtr <> IntPtr.Zero Then
                Marshal.FreeCoTaskMem(mimePtr)
            End If
        End Try
    End Function
End Class

' Calls into shell32, user32 and uxtheme to give explorer-style controls their look: shell icons
' and type names for paths, the explorer theme, and sort arrows in list view headers. _GetFileIcon
' asks SHGetFileInfo for an icon handle, clones it into a managed Icon and destroys the native
' handle. The two AddImage methods then place those icons in the control's ImageList, reusing an
' entry whenever its key is already present. A key is either a file extension or the Base64 text
' of the icon's saved bytes. On Unix platforms the theme and sort-arrow methods return without
' doing anything.
Option Explicit On

Imports System.Runtime.InteropServices

Friend Class GestSystem

    ''' <summary>
    ''' The field layout must match the native struct, including the fixed lengths of intMAX_PATH
    ''' and 80 characters. SHGetFileInfo fills it in place and receives Marshal.SizeOf of it as the
    ''' buffer size.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As UInteger
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=GestSystem.intMAX_PATH)> Public szDisplayName As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    ''' <summary>
    ''' Mirrors the native header item so HDM_GETITEM and HDM_SETITEM can read and write it. Only
    ''' fmt is exchanged, because theMask asks for the format field alone.
    ''' </summary>
    Private Structure HDITEM
        Public theMask As Mask
        Public cxy As Integer
        <MarshalAs(UnmanagedType.LPTStr)> _
        Public pszText As String
        Public hbm As IntPtr
        Public cchTextMax As Integer
        Public fmt As Format
        Public lParam As IntPtr
        Public iImage As Integer
        Public iOrder As Integer
        Public type As UInteger
        Public pvFilter As IntPtr
        Public state As UInteger
        <Flags()> _
        Enum Mask
            Format = &H4         ' HDI_FORMAT
        End Enum
        <Flags()> _
        Enum Format
            SortDown = &H200     ' HDF_SORTDOWN
            SortUp = &H400       ' HDF_SORTUP
            RightAllign = &H1000 ' HDF_RIGHT
            Image = &H800        ' HDF_IMAGE
        End Enum
    End Structure

    ''' <summary>
    ''' Selects which flags _GetFileIcon ORs with SHGFI_ICON. Because _intSHGFI_LARGE_ICON is zero,
    ''' Large and Generic send the same value, &amp;H100.
    ''' </summary>
    Friend Enum enIconType
        Generic = 0
        Small = 1
        Large = 2
        Open = 3
    End Enum
    Private Const _intSHGFI_ICON As UInteger = &H100
    Private Const _intSHGFI_SMALL_ICON As UInteger = &H1
    Private Const _intSHGFI_LARGE_ICON As UInteger = &H0
    Private Const _intSHGFI_USE_FILE_ATTRIBUTES As UInteger = &H10
    Private Const _intSHGFI_OPEN_ICON As UInteger = &H2
    Private Const _intSHGFI_TYPE_NAME As UInteger = &H400
    Private Const _intFILE_ATTRIBUTE_NORMAL As UInteger = &H80
    Private Const intMAX_PATH As Integer = 260

    Private Const LVM_FIRST As Integer = &H1000
    ''' <summary>
    ''' LVM_GETHEADER returns the handle of the list view's header control, which owns the
    ''' per-column items that SetSortIcon edits.
    ''' </summary>
    Private Const LVM_GETHEADER As Integer = LVM_FIRST + 31
    Private Const HDM_FIRST As Integer = &H1200
    Private Const HDM_GETITEM As Integer = HDM_FIRST + 11
    Private Const HDM_SETITEM As Integer = HDM_FIRST + 12

    <System.Runtime.InteropServices.DllImport("shell32")> _
     Private Shared Function SHGetFileInfo(ByVal pszPath As String, _
     ByVal dwFileAttributes As UInteger, ByRef psfi As SHFILEINFO, _
     ByVal cbFileInfo As UInteger, ByVal flags As UInteger) As IntPtr
    End Function

    Public Shared Function IsItalianOS() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Applies the explorer visual theme to the given window handle through SetWindowTheme. The
    ''' result code is not checked.
    ''' </summary>
    Public Shared Sub ApplyExplorerTheme(ByVal ControlHandle As IntPtr)
        ' Sotto Mono uxtheme.dll manca: i controlli restano con il tema predefinito.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Exit Sub
        SetWindowTheme(ControlHandle, "explorer", Nothing)
    End Sub

    ''' <summary>
    ''' Returns a managed copy of the shell icon for strPath. It returns Nothing when the shell
    ''' gives no icon or when any step throws. Example: Small sends &amp;H100 Or &amp;H1 =
    ''' &amp;H101, and Open sends &amp;H102.
    ''' </summary>
    Private Shared Function _GetFileIcon(ByVal strPath As String, _
      ByVal Type As enIconType) As System.Drawing.Icon

        Dim icoIcon As System.Drawing.Icon
        Dim hImg As IntPtr
        Dim intFlags As UInteger
        Dim sfi As SHFILEINFO

        Try

            ' If the file does not exist, 
            ' getting the icon fails,
            ' therefore, ignore any exceptions

            sfi = New SHFILEINFO()
            intFlags = 0

            Select Case Type

                Case enIconType.Generic
                    intFlags = _intSHGFI_ICON

                Case enIconType.Small
                    intFlags = _intSHGFI_ICON Or _
                     _intSHGFI_SMALL_ICON

                Case enIconType.Large
                    intFlags = _intSHGFI_ICON Or _
                     _intSHGFI_LARGE_ICON

                Case enIconType.Open
                    intFlags = _intSHGFI_ICON Or _
                     _intSHGFI_OPEN_ICON

            End Select

            ' The return value is not examined. Success is judged only by whether sfi.hIcon was
            ' filled in.
            hImg = SHGetFileInfo(strPath, 0, _
             sfi, CType(Runtime.InteropServices.Marshal.SizeOf(sfi),  _
             UInteger), intFlags)

            ' Get a copy so we can destroy the original 
            ' handle to avoid memory leaks
            If sfi.hIcon = IntPtr.Zero Then
                Return Nothing
            Else

                ' Clone produces an icon that no longer depends on the native handle, so
                ' destroying that handle next leaves icoIcon usable.
                icoIcon = CType(Drawing.Icon.FromHandle(sfi.hIcon).Clone(), System.Drawing.Icon)

                ' Destroy the original icon 
                DestroyIcon(sfi.hIcon)
                sfi.hIcon = IntPtr.Zero
            End If


            CloseHandle(sfi.hIcon)

            Return icoIcon
        Catch ex As Exception
            ' Ignore
            Dim i As Integer = 0
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns the shell's type name for the path. Because SHGFI_USE_FILE_ATTRIBUTES is passed
    ''' together with FILE_ATTRIBUTE_NORMAL, the shell works from the name alone and the file need
    ''' not exist. A zero return or an exception yields String.Empty.
    ''' </summary>
    Friend Shared Function GetTypeDescription(ByVal strPath As String) As String

        Dim hImg As IntPtr
        Dim sfi As New SHFILEINFO

        Try

            hImg = SHGetFileInfo(strPath, _intFILE_ATTRIBUTE_NORMAL, _
             sfi, _
             CType(Runtime.InteropServices.Marshal.SizeOf( _
             GetType(SHFILEINFO)), UInteger), _
             _intSHGFI_TYPE_NAME Or _
              _intSHGFI_USE_FILE_ATTRIBUTES)

            ' With SHGFI_TYPE_NAME, a zero return means the call failed, and szTypeName would then
            ' hold nothing useful.
            If hImg = IntPtr.Zero Then
                Return String.Empty
            End If

            Return sfi.szTypeName

        Catch ex As Exception
            ' Ignore
        End Try

        Return String.Empty

    End Function

    ''' <summary>
    ''' Closed and open icons are keyed by their Base64 bytes, so identical icons share one
    ''' ImageList entry. If both icons are missing, the node keeps bridator current images.
    ''' </summary>
    Friend Shared Sub AddImageToNodeDriveOrFolder(ByVal objNode As System.Windows.Forms.TreeNode)
        Dim objImageList As System.Windows.Forms.ImageList
        Dim intOpenIconIndex As Integer
        Dim intIconIndex As Integer
        Dim icoIcon As System.Drawing.Icon
        Dim icoOpenIcon As System.Drawing.Icon
        Dim strKey As String

        Dim strNodePath As String = objNode.FullPath

        ' The node's TreeView must already have an ImageList assigned. It is used below without a
        ' Nothing check.
        objImageList = objNode.TreeView.ImageList
        ' A separator is appended only to top-level nodes. Example: a root text of C: is queried
        ' as C:\, while deeper nodes keep FullPath unchanged.
        If objNode.Level = 0 Then
            strNodePath = strNodePath + System.IO.Path.DirectorySeparatorChar
        End If


        icoIcon = _GetFileIcon(strNodePath, GestSystem.enIconType.Small)
        icoOpenIcon = _GetFileIcon(strNodePath, GestSystem.enIconType.Open)
        If icoIcon Is Nothing AndAlso icoOpenIcon Is Nothing Then
            Exit Sub
        End If

        ' If only the open icon came back, it also serves as the closed icon, so both indexes end
        ' up pointing at the same entry.
        If icoIcon Is Nothing Then
            icoIcon = icoOpenIcon
        End If

        strKey = _ConvertImageToString(icoIcon)

        If objImageList.Images.ContainsKey(strKey) Then
            intIconIndex = objImageList.Images.IndexOfKey(strKey)
        Else
            objImageList.Images.Add(strKey, icoIcon)
            ' Add appends to the end of the list, so the new entry's index is Count - 1.
            intIconIndex = objImageList.Images.Count - 1
        End If

        ' Without a separate open icon, the node shows the same image whether or not it is
        ' selected.
        If icoOpenIcon Is Nothing Then
            intOpenIconIndex = intIconIndex
        Else
            strKey = _ConvertImageToString(icoOpenIcon)
            If objImageList.Images.ContainsKey(strKey) Then
                intOpenIconIndex = objImageList.Images.IndexOfKey(strKey)
            Else
                objImageList.Images.Add(strKey, icoOpenIcon)
                intOpenIconIndex = objImageList.Images.Count - 1
            End If
        End If


        objNode.ImageIndex = intIconIndex
        objNode.SelectedImageIndex = intOpenIconIndex

        If icoOpenIcon IsNot Nothing Then icoOpenIcon.Dispose()
        icoIcon.Dispose()

        icoOpenIcon = Nothing
        icoIcon = Nothing


    End Sub

    ''' <summary>
    ''' Files that have an extension are keyed by that extension, so every file of one type shares a
    ''' single image and the shell is queried only the first time. Example: a.txt and b.txt both use
    ''' the key .txt. A file without an extension is keyed by the Base64 text of its icon, so its
    ''' icon has to be fetched before the key lookup. The ListView must have both SmallImageList and
    ''' LargeImageList set.
    ''' </summary>
    Friend Shared Sub AddImageToListViewItem(ByVal objListViewItem As ListViewItemExplorer)
        ' Add the icon to the image lists
        ' and set the item's image key

        Dim objImageListSmall As System.Windows.Forms.ImageList
        Dim objImageListLarge As System.Windows.Forms.ImageList
        Dim icoIcon As System.Drawing.Icon
        Dim icoIconLarge As System.Drawing.Icon
        Dim strKey As String

        objImageListSmall = objListViewItem.ListView.SmallImageList
        objImageListLarge = objListViewItem.ListView.LargeImageList


        strKey = System.IO.Path.GetExtension(objListViewItem.FullName)
        icoIcon = Nothing

        If strKey = String.Empty Then
            icoIcon = _GetFileIcon(objListViewItem.FullName, GestSystem.enIconType.Small)
            If icoIcon Is Nothing Then
                Exit Sub
            Else
                ' If no icon can be fetched, the item is left without an ImageKey and the method
                ' returns early.
                strKey = _ConvertImageToString(icoIcon)
            End If
        End If

        ' The small list is the only one checked. This works because both lists always receive the
        ' same key together.
        If objImageListSmall.Images.ContainsKey(strKey) Then
            objListViewItem.ImageKey = strKey
        Else
            If icoIcon Is Nothing Then
                icoIcon = _GetFileIcon(objListViewItem.FullName, GestSystem.enIconType.Small)
            End If
            If icoIcon Is Nothing Then
                Exit Sub
            Else
                icoIconLarge = _GetFileIcon(objListViewItem.FullName, GestSystem.enIconType.Large)
                ' When no large icon is returned, the small one is stored in the large list as
                ' well, keeping the two lists in step by key.
                If icoIconLarge Is Nothing Then icoIconLarge = icoIcon
                objImageListSmall.Images.Add(strKey, icoIcon)
                objImageListLarge.Images.Add(strKey, icoIconLarge)
                objListViewItem.ImageKey = strKey
                ' The large icon is disposed only when it is a separate object. Otherwise it is
                ' the same object as icoIcon, which is disposed below.
                If icoIconLarge IsNot icoIcon Then icoIconLarge.Dispose()
            End If

        End If

        If icoIcon IsNot Nothing Then icoIcon.Dispose()

    End Sub


    ''' <summary>
    ''' Saves the icon in icon-file format into memory and Base64-encodes the bytes, so identical
    ''' icon bytes always produce the same key. A Nothing input returns String.Empty.
    ''' </summary>
    Private Shared Function _ConvertImageToString(ByVal objValue As System.Drawing.Icon) As String
        Dim imgBase64String As String

        If objValue Is Nothing Then Return String.Empty

        imgBase64String = String.Empty
        Using imgMemoryStream As New System.IO.MemoryStream()

            ' Gets the bytes from the image
            objValue.Save(imgMemoryStream)
            imgMemoryStream.Flush()
            imgMemoryStream.Position = 0

            ' Finally converts the bytes into a Base64 string
            imgBase64String = Convert.ToBase64String(imgMemoryStream.ToArray())

        End Using

        Return imgBase64String
    End Function

    <System.Runtime.InteropServices.DllImport("Kernel32.dll")> _
    Public Shared Function CloseHandle( _
       ByVal handle As IntPtr) As Boolean
    End Function

    <System.Runtime.InteropServices.DllImport("uxtheme.dll", _
    CharSet:=System.Runtime.InteropServices.CharSet.Unicode, ExactSpelling:=True)> _
    Private Shared Function SetWindowTheme( _
       ByVal hwnd As IntPtr, _
       ByVal pszSubAppName As String, _
       ByVal pszSubIdList As String) As Integer
    End Function

    <System.Runtime.InteropServices.DllImportAttribute("Kernel32.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function GetSystemDefaultUILanguage() As UInt16
    End Function


    <Runtime.InteropServices.DllImport("user32.dll")> _
    Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function

    <Runtime.InteropServices.DllImport("user32.dll", _
    CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, _
ByVal msg As UInteger, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    <Runtime.InteropServices.DllImport("user32.dll", _
    CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, _
        ByVal msg As UInteger, ByVal wParam As IntPtr, ByRef lParam As HDITEM) As IntPtr
    End Function

    ''' <summary>
    ''' Visits every column's header item. For each one it reads the format, clears the arrow, image
    ''' and right-align bits, then on the sorted column sets SortUp or SortDown together with right
    ''' alignment, and writes the item back. With SortOrder.None, every column ends up with no
    ''' arrow. A column for which HDM_GETITEM returns zero is skipped and left unchanged.
    ''' </summary>
    Friend Shared Sub SetSortIcon(ByVal lvwListViewControl As System.Windows.Forms.ListView, _
        ByVal intColumnIndex As Integer, ByVal enOrder As System.Windows.Forms.SortOrder)


        ' Sotto Mono SendMessage di user32 manca: le frecce dell'ordinamento non vengono disegnate.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Exit Sub
        ' Get the header control
        Dim hdrHeader As IntPtr = SendMessage(lvwListViewControl.Handle, LVM_GETHEADER, IntPtr.Zero, IntPtr.Zero)

        For intColIdx As Integer = 0 To lvwListViewControl.Columns.Count - 1

            Dim columnIndex As New IntPtr(intColIdx)

            ' Initialize the HDITEM structure, specifying that you are retrieving the fmt field
            ' Then call SendMessage to get the current information
            Dim hdrItem As New HDITEM
            hdrItem.theMask = HDITEM.Mask.Format
            If SendMessage(hdrHeader, HDM_GETITEM, columnIndex, hdrItem) = IntPtr.Zero Then
                Continue For
            End If

            ' Clear the current sort arrow bits
            hdrItem.fmt = CType(hdrItem.fmt And Not HDITEM.Format.SortDown And Not HDITEM.Format.SortUp And Not HDITEM.Format.Image And Not HDITEM.Format.RightAllign, HDITEM.Format)

            ' Example: with intColumnIndex 2 and Descending, column 2 gets SortDown and
            ' RightAllign, while columns 0, 1 and 3 keep those bits cleared.
            If enOrder <> System.Windows.Forms.SortOrder.None AndAlso intColIdx = intColumnIndex Then

                Select Case enOrder
                    Case System.Windows.Forms.SortOrder.Ascending
                        ' The sorted column also gets HDF_RIGHT, so bridator header text is
                        ' right-aligned.
                        hdrItem.fmt = CType((hdrItem.fmt And Not HDITEM.Format.SortDown) Or HDITEM.Format.SortUp Or _
                                            HDITEM.Format.RightAllign, HDITEM.Format)
                    Case System.Windows.Forms.SortOrder.Descending
                        hdrItem.fmt = CType((hdrItem.fmt And Not HDITEM.Format.SortUp) Or HDITEM.Format.SortDown Or _
                                            HDITEM.Format.RightAllign, HDITEM.Format)
                End Select
            Else
                hdrItem.fmt = CType(hdrItem.fmt And Not HDITEM.Format.SortDown And _
                                    Not HDITEM.Format.SortUp And Not HDITEM.Format.RightAllign, HDITEM.Format)
            End If
            ' Save the new HDITEM information
            If SendMessage(hdrHeader, HDM_SETITEM, columnIndex, hdrItem) = IntPtr.Zero Then

            End If
        Next

    End Sub
End Class

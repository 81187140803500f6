' Wraps one ZipForge component to build zip archives from a file mask or a list of paths, list an
' archive's entries, test, extract and repair archives. The public CreaFileZip and DecomprimiZip
' overloads only choose defaults and pass everything to _CreaFileZip and _DecomprimiZip. Those two
' set the shared _objZip's file name, options and password, open it, do the work and close it.
' Library progress callbacks are wired once in the constructor and re-raised as ProgressStatusZip,
' with _bolVerify deciding whether extract progress is reported as verification. Overloads that
' return a file list attach _OnExtractFile for one call and collect paths into _colExtractedFiles,
' so calls on one instance must not overlap.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ComponentAce.Compression.Archiver
Imports ComponentAce.Compression.ZipForge

Public Class GestZip
    ''' <summary>
    ''' Result codes of the DecomprimiZip overloads. Extracted is the only success value, and
    ''' ErrorExtract is the only code that comes with an exception in exError.
    ''' </summary>
    Enum enExtractResult
        Extracted = 0
        NotValidFormat = 1
        Corrupted = 2
        ErrorExtract = 3
        FileNotSpecified = 4
        FileNotPresent = 5
    End Enum

    ''' <summary>
    ''' Operation kind passed with ProgressStatusZip, mapped from the library's ProcessOperation by
    ''' _RetEventOperation.
    ''' </summary>
    Enum enEventOperation
        Add = 0
        Extract
        Verify
        NotManaged
    End Enum
    'Property ADD: Comprimo
    'Property Extract: Extract
    'Property Verify: Controllo Integrità


    Public Event ProgressStatusZip(ByVal strItemName As String, ByVal intPercent As Integer, ByRef bolCancel As Boolean,
                                   ByVal bolMinorStatus As Boolean, ByVal objOperation As enEventOperation)

    ' Save file list
    Private _colExtractedFiles As ArrayList
    ''' <summary>
    ''' The single archive object that every instance method except ZipCorrotto and RiparaZip
    ''' reconfigures and reuses, so its FileName, BaseDir, Options and Password carry over from the
    ''' previous call until they are set again.
    ''' </summary>
    Private _objZip As New ZipForge
    ''' <summary>
    ''' True only while TestFiles runs, so progress events raised during an integrity test are
    ''' reported as Verify and not as Extract.
    ''' </summary>
    Private _bolVerify As Boolean = False

    ''' <summary>
    ''' Progress handlers are attached once for the object's lifetime, so every create, list, test
    ''' or extract on _objZip raises ProgressStatusZip.
    ''' </summary>
    Public Sub New()
        AddHandler _objZip.OnOverallProgress, AddressOf _OnOverallProgress
        AddHandler _objZip.OnFileProgress, AddressOf _OnFileProgress
    End Sub

    '*****************************************************************************
    '
    ' COMPRESSIONE FILE
    Public Function CreaFileZip(ByVal bytCompressione As Byte, ByVal strFileSpec As String,
                                ByVal bolInfoPercorso As Boolean, ByVal bolRicorsivo As Boolean,
                                ByVal strPercorsoZip As String, ByVal bolSovrascrivi As Boolean) As Boolean
        ' Mask-based creation: no explicit list, and errors become a False return instead of an
        ' exception.
        Return _CreaFileZip(bytCompressione, strFileSpec, Nothing, bolInfoPercorso, bolRicorsivo, strPercorsoZip, bolSovrascrivi, False)
    End Function

    '*****************************************************************************
    '
    'Compressione di una lista di files
    Public Function CreaFileZip(ByVal astrListaFiles() As String, ByVal bolInfoPercorso As Boolean,
                                ByVal bolRicorsivo As Boolean,
                                ByVal strPercorsoZip As String, ByVal bolSovrascrivi As Boolean) As Boolean
        Dim strFile As String
        ' A null or empty list returns False before any archive is opened or created.
        If astrListaFiles Is Nothing OrElse astrListaFiles.Length = 0 Then Return False

        For Each strFile In astrListaFiles
            ' One missing path aborts the whole call with False, so no archive is created for a
            ' partly valid list.
            If Not IO.File.Exists(strFile) Then Return False
        Next
        ' List overloads always use compression level 5, and the empty file spec makes
        ' _CreaFileZip take its list branch.
        Return _CreaFileZip(5, "", astrListaFiles, bolInfoPercorso, bolRicorsivo, strPercorsoZip, bolSovrascrivi, False)
    End Function

    ''' <summary>
    ''' Zip Files
    ''' </summary>
    ''' <param name="bytCompressione"></param>
    ''' <param name="strFileSpec"></param>
    ''' <param name="bolInfoPercorso"></param>
    ''' <param name="bolRicorsivo"></param>
    ''' <param name="strPercorsoZip"></param>
    ''' <param name="bolSovrascrivi"></param>
    ''' <param name="bolThrowException">Throw Exception</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreaFileZip(ByVal bytCompressione As Byte, ByVal strFileSpec As String,
                                ByVal bolInfoPercorso As Boolean, ByVal bolRicorsivo As Boolean,
                                ByVal strPercorsoZip As String, ByVal bolSovrascrivi As Boolean,
                                ByVal bolThrowException As Boolean) As Boolean
        ' Same as the first mask overload, except that bolThrowException lets failures propagate
        ' to the caller.
        Return _CreaFileZip(bytCompressione, strFileSpec, Nothing, bolInfoPercorso, bolRicorsivo, strPercorsoZip, bolSovrascrivi, bolThrowException)
    End Function

    ''' <summary>
    ''' Zip a list of files
    ''' </summary>
    ''' <param name="astrListaFiles"></param>
    ''' <param name="bolInfoPercorso"></param>
    ''' <param name="bolRicorsivo"></param>
    ''' <param name="strPercorsoZip"></param>
    ''' <param name="bolSovrascrivi"></param>
    ''' <param name="bolThrowException">Throw Exception</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreaFileZip(ByVal astrListaFiles() As String, ByVal bolInfoPercorso As Boolean,
                                ByVal bolRicorsivo As Boolean,
                                ByVal strPercorsoZip As String, ByVal bolSovrascrivi As Boolean,
                                ByVal bolThrowException As Boolean) As Boolean
        Dim strFile As String
        ' An empty list or a missing file gives False without throwing, even when
        ' bolThrowException is True, because the check runs before _CreaFileZip.
        If astrListaFiles Is Nothing OrElse astrListaFiles.Length = 0 Then Return False
        For Each strFile In astrListaFiles
            If Not IO.File.Exists(strFile) Then Return False
        Next
        ' Compression level is fixed at 5 here as well.
        Return _CreaFileZip(5, "", astrListaFiles, bolInfoPercorso, bolRicorsivo, strPercorsoZip, bolSovrascrivi, bolThrowException)
    End Function

    ''' <summary>
    ''' Zip a list of files with password
    ''' </summary>
    ''' <param name="astrListaFiles"></param>
    ''' <param name="bolInfoPercorso"></param>
    ''' <param name="bolRicorsivo"></param>
    ''' <param name="strPercorsoZip"></param>
    ''' <param name="bolSovrascrivi"></param>
    ''' <param name="bolThrowException">Throw Exception</param>
    ''' <param name="strPassword">Password</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreaFileZip(ByVal astrListaFiles() As String, ByVal bolInfoPercorso As Boolean,
                                ByVal bolRicorsivo As Boolean,
                                ByVal strPercorsoZip As String, ByVal bolSovrascrivi As Boolean,
                                ByVal bolThrowException As Boolean, ByVal strPassword As String) As Boolean
        Dim strFile As String
        ' Every listed file must exist, and the check runs before the password is applied.
        If astrListaFiles Is Nothing OrElse astrListaFiles.Length = 0 Then Return False
        For Each strFile In astrListaFiles
            If Not IO.File.Exists(strFile) Then Return False
        Next
        ' The password is passed through to _CreaFileZip, which sets it on the archive after
        ' opening it.
        Return _CreaFileZip(5, "", astrListaFiles, bolInfoPercorso, bolRicorsivo, strPercorsoZip, bolSovrascrivi, bolThrowException, strPassword)
    End Function

    '*****************************************************************************
    '
    'Procedura che effettua la compressione dei files
    Private Function _CreaFileZip(ByVal bytCompressione As Byte, ByVal strFileSpec As String, ByVal astrListaFiles() As String,
                                  ByVal bolInfoPercorso As Boolean, ByVal bolRicorsivo As Boolean,
                                  ByVal strPercorsoZip As String, ByVal bolSovrascrivi As Boolean,
                                  ByVal bolThrowException As Boolean, Optional ByVal strPassword As String = "") As Boolean
        ' Set file mask and compression rate
        Dim objExcp As Exception

        ' Without a target path nothing is attempted and the result is False.
        If strPercorsoZip = "" Then Return False

        ' An existing archive is deleted only when overwriting is requested. Otherwise it is left
        ' in place for OpenArchive with OpenOrCreate to open below.
        If IO.File.Exists(strPercorsoZip) AndAlso bolSovrascrivi Then
            Try
                IO.File.Delete(strPercorsoZip)
            Catch objExcp
                ' When throwing is enabled, the delete failure (for example a locked file) reaches
                ' the caller. Otherwise it becomes False.
                If bolThrowException Then Throw objExcp
                Return False
            End Try
        End If

        ' Tracks whether OpenArchive succeeded, so the Finally block closes the archive only when
        ' it was actually opened.
        Dim bolOpenArchive As Boolean = False

        With _objZip
            Try
                ' GetDirectoryName returns an empty string for a bare name such as "out.zip", so a
                ' missing folder is created only when the path names one.
                Dim DirStr As String = IO.Path.GetDirectoryName(strPercorsoZip)
                If DirStr <> "" AndAlso Not IO.Directory.Exists(DirStr) Then IO.Directory.CreateDirectory(DirStr)

                'prepare archive
                .FileName = strPercorsoZip
                ' OpenOrCreate opens an archive that survived the delete step above, or creates a
                ' new one.
                .OpenArchive(IO.FileMode.OpenOrCreate)

                'set archive password  
                .Password = strPassword
                bolOpenArchive = True
                'set standard zip archive  
                .Zip64Mode = Zip64Mode.Auto
                ' The Byte level is assigned straight to CompressionMode. The list overloads pass
                ' 5, and the mask overloads pass whatever the caller supplies.
                .CompressionMode = bytCompressione
                .CompressionMethod = CompressionMethod.Deflated
                ' bolInfoPercorso decides whether entries keep their full source path or only the
                ' file name.
                If bolInfoPercorso Then
                    .Options.StorePath = StorePathMode.FullPath
                Else
                    .Options.StorePath = StorePathMode.NoPath
                End If
                .Options.Recurse = bolRicorsivo
                .Options.Overwrite = OverwriteMode.Always
                ' A non-empty spec is split into folder and mask. For example, "C:\Data\*.txt"
                ' gives BaseDir "C:\Data" and mask "*.txt", and Recurse then decides whether
                ' subfolders of C:\Data are searched.
                If strFileSpec <> "" Then
                    Dim strBaseDir As String = IO.Path.GetDirectoryName(strFileSpec)
                    Dim strfileNameMei As String = IO.Path.GetFileName(strFileSpec)
                    'dichiarazione basedir
                    .BaseDir = strBaseDir
                    ' The attribute flags are combined into a single mask for AddFiles.
                    .AddFiles(strfileNameMei, System.IO.FileAttributes.ReadOnly Or System.IO.FileAttributes.Archive Or
                              System.IO.FileAttributes.Normal Or System.IO.FileAttributes.Compressed Or
                              System.IO.FileAttributes.Encrypted)
                Else
                    'add files
                    For Each strFileMei As String In astrListaFiles
                        ' In list mode, each path is added as its own ArchiveItem, in array order.
                        Dim item As New ArchiveItem(strFileMei)
                        .AddItem(item)
                    Next
                End If
            Catch objExcp
                ' The exception is rethrown only when requested. Either way, Finally closes an
                ' opened archive first.
                If bolThrowException Then Throw objExcp
                Return False
            Finally
                'close archive  
                If bolOpenArchive Then .CloseArchive()
            End Try
        End With
        ' Reached only when no step threw.
        Return True
    End Function

    '*****************************************************************************
    '
    'Otteniamo il contenuto di uno zip
    Public Function ContenutoZip(ByVal strPercorsoZip As String,
                                 Optional ByVal bolCompletePath As Boolean = True,
                                 Optional ByVal strSearchMask As String = "*.*") As ArrayList
        ' The list holds one string per matching entry. It is returned empty for an empty or
        ' missing path or an invalid archive, and never as Nothing.
        Dim colItems As ArrayList = New ArrayList
        If strPercorsoZip = "" Then Return colItems
        If Not IO.File.Exists(strPercorsoZip) Then Return colItems
        With _objZip
            .FileName = strPercorsoZip
            ' IsValidArchiveFile is checked before opening, so an invalid file yields the empty
            ' list instead of an exception.
            If .IsValidArchiveFile Then
                .OpenArchive(FileMode.Open, FileAccess.Read)
                Try
                Dim item As New ArchiveItem
                ' FindFirst and FindNext refill the same ArchiveItem and return False when no
                ' further entry matches strSearchMask.
                Dim bolAdded As Boolean = .FindFirst(strSearchMask, item)
                Do While bolAdded
                    ' Entries whose FileName is empty are skipped.
                    If item.FileName <> "" Then
                        Dim strPath As String = ""
                        If bolCompletePath Then
                            strPath = item.StoredPath
                            ' A separator is forced between folder and name. For example,
                            ' StoredPath "docs" and FileName "a.txt" give "docs\a.txt", and an
                            ' empty StoredPath gives "\a.txt".
                            If Not strPath.EndsWith(IO.Path.DirectorySeparatorChar) Then strPath += IO.Path.DirectorySeparatorChar
                        End If
                        colItems.Add(strPath & item.FileName)
                    End If
                    bolAdded = .FindNext(item)
                Loop
                Finally
                    ' Closing in Finally keeps the archive from staying open when enumeration
                    ' throws.
                    .CloseArchive()
                End Try
            End If
        End With
        Return colItems
    End Function
    '*****************************************************************************
    '
    ' Primo metodo di decompressione dei files
    Public Function DecomprimiZip(ByVal strPercorsoZip As String, ByVal bolSovrascriviFile As Boolean,
                                  ByVal bolRicorsivo As Boolean, ByVal strNewPath As String,
                                  ByVal strDrive As String, ByRef colUnzippedFiles As ArrayList,
                                  ByRef exError As Exception) As enExtractResult
        ' Extract all files and folders with overwrite enabled, returning the file list
        Dim strPath As String = ""
        ' The "*.*" mask extracts every entry.
        Dim astrFile() As String = {"*.*"}
        ' The destination is strNewPath when given, otherwise strDrive. CreateDirs is True only in
        ' the strDrive case, so stored folders are recreated under the drive but flattened into a
        ' new path.
        If strNewPath <> String.Empty Then
            strPath = strNewPath
        Else
            strPath = strDrive
        End If
        ' Passes True for overwrite, recurse, collecting the extracted file list and the integrity
        ' test.
        Dim enResult As enExtractResult = _DecomprimiZip(strPercorsoZip, strPath, astrFile, (strNewPath = String.Empty),
                                                         True, True, exError, True, True)
        ' Hands back the list _DecomprimiZip just created and filled. A later collecting call
        ' replaces the field with a new list instead of clearing this one.
        colUnzippedFiles = _colExtractedFiles
        Return enResult
    End Function

    '*****************************************************************************
    '
    'Secondo metodo di decompressione dei files
    Public Function DecomprimiZip(ByVal strPercorsoZip As String, ByVal strPercorsoDest As String,
                                  ByVal strSpecificheFile As String, ByVal bolConsPercorso As Boolean,
                                  ByVal bolSovrascriviFile As Boolean, ByVal bolRicorsivo As Boolean,
                                  ByRef exError As Exception) As enExtractResult
        ' The single spec is wrapped in a one-element array. bolExtracted is False, so no file
        ' list is built and _colExtractedFiles keeps its previous contents.
        Dim strFile() As String = {strSpecificheFile}
        Return _DecomprimiZip(strPercorsoZip, strPercorsoDest, strFile, bolConsPercorso, bolSovrascriviFile, bolRicorsivo,
                              exError, False, True)
    End Function

    '*****************************************************************************
    '
    'Terzo metodo di decompressione dei files
    Public Function DecomprimiZip(ByVal strPercorsoZip As String, ByVal strPercorsoDest As String,
                                  ByVal astrFile() As String, ByVal bolConsPercorso As Boolean,
                                  ByVal bolSovrascriviFile As Boolean, ByVal bolRicorsivo As Boolean,
                                  ByRef exError As Exception) As enExtractResult
        ' Every mask in astrFile is tested and then extracted, in array order, with the integrity
        ' test always on.
        Return _DecomprimiZip(strPercorsoZip, strPercorsoDest, astrFile, bolConsPercorso, bolSovrascriviFile, bolRicorsivo,
                              exError, False, True)
    End Function

    '*****************************************************************************
    '
    'Primo metodo di decompressione dei files
    Public Function DecomprimiZip(ByVal strPercorsoZip As String, ByVal bolSovrascriviFile As Boolean,
                                  ByVal bolRicorsivo As Boolean, ByVal strNewPath As String,
                                  ByVal strDrive As String, ByRef colUnzippedFiles As ArrayList,
                                  ByRef exError As Exception,
                                  ByVal strPassword As String) As enExtractResult
        ' Extract all files and folders with overwrite enabled, returning the file list
        Dim strPath As String = ""
        ' Same flow as the first overload, plus a password applied to the archive before testing
        ' and extraction.
        Dim astrFile() As String = {"*.*"}
        If strNewPath <> String.Empty Then
            strPath = strNewPath
        Else
            strPath = strDrive
        End If
        Dim enResult As enExtractResult = _DecomprimiZip(strPercorsoZip, strPath, astrFile, (strNewPath = String.Empty),
                                                         True, True, exError, True, True, strPassword)
        colUnzippedFiles = _colExtractedFiles
        Return enResult
    End Function

    ''' <summary>
    ''' Extract all files and folders, returning the file list and verify file integrity. Option to Throw Exception.
    ''' </summary>
    ''' <param name="strPercorsoZip">The zip destination.</param>
    ''' <param name="bolSovrascriviFile">Ovewrwrite.</param>
    ''' <param name="bolRicorsivo">Recursive.</param>
    ''' <param name="strNewPath">New path.</param>
    ''' <param name="strDrive">Drive.</param>
    ''' <param name="colUnzippedFiles">list colUnzippedFiles.</param>
    ''' <param name="exError">Exception.</param>
    ''' <param name="bolTestIntegrita">Flag for verify integrity.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DecomprimiZip(ByVal strPercorsoZip As String, ByVal bolSovrascriviFile As Boolean,
                                  ByVal bolRicorsivo As Boolean, ByVal strNewPath As String,
                                  ByVal strDrive As String, ByRef colUnzippedFiles As ArrayList,
                                  ByRef exError As Exception, ByVal bolTestIntegrita As Boolean) As enExtractResult
        ' Extract all files and folders with overwrite enabled, returning the file list
        Dim strPath As String = ""
        ' Same flow as the first overload, except that the caller decides whether the archive is
        ' tested before extraction.
        Dim astrFile() As String = {"*.*"}
        If strNewPath <> String.Empty Then
            strPath = strNewPath
        Else
            strPath = strDrive
        End If
        Dim enResult As enExtractResult = _DecomprimiZip(strPercorsoZip, strPath, astrFile, (strNewPath = String.Empty),
                                                         True, True, exError, True, bolTestIntegrita)
        colUnzippedFiles = _colExtractedFiles
        Return enResult
    End Function

    '*****************************************************************************
    '
    'Secondo metodo di decompressione dei files


    ''' <summary>
    ''' Decompress a specific file and  verify file integrity. Option to Throw Exception.
    ''' </summary>
    ''' <param name="strPercorsoZip">The zip destination.</param>
    ''' <param name="strPercorsoDest"></param>
    ''' <param name="strSpecificheFile"></param>
    ''' <param name="bolConsPercorso"></param>
    ''' <param name="bolSovrascriviFile"></param>
    ''' <param name="bolRicorsivo"></param>
    ''' <param name="exError">Exception</param>
    ''' <param name="bolTestIntegrita">Flag for verify integrity.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DecomprimiZip(ByVal strPercorsoZip As String, ByVal strPercorsoDest As String,
                                  ByVal strSpecificheFile As String, ByVal bolConsPercorso As Boolean,
                                  ByVal bolSovrascriviFile As Boolean, ByVal bolRicorsivo As Boolean,
                                  ByRef exError As Exception, ByVal bolTestIntegrita As Boolean) _
        As enExtractResult
        ' Single-spec extraction with an optional integrity test and no collected file list.
        Dim strFile() As String = {strSpecificheFile}
        Return _DecomprimiZip(strPercorsoZip, strPercorsoDest, strFile, bolConsPercorso, bolSovrascriviFile, bolRicorsivo,
                              exError, False, bolTestIntegrita)
    End Function

    '*****************************************************************************
    '
    'Terzo metodo di decompressione dei files

    ''' <summary>
    ''' Decompress file and  and verify file integrity. Option to Throw Exception.
    ''' </summary>
    ''' <param name="strPercorsoZip">The zip destination.</param>
    ''' <param name="strPercorsoDest"></param>
    ''' <param name="astrFile"></param>
    ''' <param name="bolConsPercorso"></param>
    ''' <param name="bolSovrascriviFile"></param>
    ''' <param name="bolRicorsivo"></param>
    ''' <param name="exError">Exception</param>
    ''' <param name="bolTestIntegrita">Flag for verify integrity.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DecomprimiZip(ByVal strPercorsoZip As String, ByVal strPercorsoDest As String,
                                  ByVal astrFile() As String, ByVal bolConsPercorso As Boolean,
                                  ByVal bolSovrascriviFile As Boolean, ByVal bolRicorsivo As Boolean,
                                  ByRef exError As Exception, ByVal bolTestIntegrita As Boolean) _
        As enExtractResult
        ' Multi-mask extraction with an optional integrity test and no collected file list.
        Return _DecomprimiZip(strPercorsoZip, strPercorsoDest, astrFile, bolConsPercorso, bolSovrascriviFile, bolRicorsivo,
                              exError, False, bolTestIntegrita)
    End Function

    '*****************************************************************************
    '
    'Procedura che effettua la decompressione dei files
    Private Function _DecomprimiZip(ByVal strPercorsoZip As String, ByVal strPercorsoDest As String,
                                    ByVal astrFile() As String,
                                    ByVal bolConsPercorso As Boolean, ByVal bolSovrascriviFile As Boolean,
                                    ByVal bolRicorsivo As Boolean, ByRef exError As Exception, ByVal bolExtracted As Boolean,
                                    ByVal bolTestIntegrita As Boolean, Optional ByVal strPassword As String = "") _
        As enExtractResult
        ' The list is recreated only when collecting, so non-collecting calls leave the previous
        ' result in place.
        If bolExtracted Then _colExtractedFiles = New ArrayList
        ' exError is cleared first, so it is Nothing for every result except ErrorExtract.
        exError = Nothing
        ' Both early returns happen before the handler is attached, so they need no cleanup.
        If strPercorsoZip = "" Then Return enExtractResult.FileNotSpecified

        If Not IO.File.Exists(strPercorsoZip) Then Return enExtractResult.FileNotPresent

        ' Create destination path
        If Not IO.Directory.Exists(strPercorsoDest) Then IO.Directory.CreateDirectory(strPercorsoDest)
        ' From here on, every exit path calls _RemoveExtracHandler, so repeated calls never stack
        ' several _OnExtractFile handlers.
        If bolExtracted Then AddHandler _objZip.OnExtractFile, AddressOf _OnExtractFile

        'open archive
        With _objZip
            Try
                .FileName = strPercorsoZip
                ' Format check before opening. The handler is detached here because this Return
                ' bypasses the cleanup in the Catch block.
                If Not .IsValidArchiveFile Then
                    _RemoveExtracHandler(bolExtracted)
                    Return enExtractResult.NotValidFormat
                End If
                ' Opened read-only, which is enough for TestFiles and ExtractFiles.
                .OpenArchive(FileMode.Open, FileAccess.Read)

                'Dichiarazione percorso
                .BaseDir = strPercorsoDest

                'set archive password  
                .Password = strPassword

                'set up extract options
                .Options.CreateDirs = bolConsPercorso
                ' bolSovrascriviFile maps to Always or Never, so existing files in the destination
                ' are either replaced or kept.
                If bolSovrascriviFile Then
                    .Options.Overwrite = OverwriteMode.Always
                Else
                    .Options.Overwrite = OverwriteMode.Never
                End If

                Dim astrFileMei As String
                ' All masks are tested before anything is extracted. A failure in any of them
                ' returns Corrupted with nothing written and exError left Nothing.
                If bolTestIntegrita Then
                    _bolVerify = True
                    Try
                        For Each astrFileMei In astrFile
                            .TestFiles(astrFileMei)
                        Next
                    Catch ex As Exception
                        .CloseArchive()
                        _RemoveExtracHandler(bolExtracted)
                        _bolVerify = False
                        Return enExtractResult.Corrupted
                    End Try
                End If
                ' The flag is cleared before extraction, so extract progress is reported as
                ' Extract again.
                _bolVerify = False
                ' Masks are extracted in array order. If one throws, files from earlier masks stay
                ' on disk and the Catch block returns ErrorExtract.
                For Each astrFileMei In astrFile
                    ' extract files
                    .ExtractFiles(astrFileMei)
                Next
                .CloseArchive()
                _RemoveExtracHandler(bolExtracted)
            Catch ex As Exception
                ' Catches failures of opening, option setup and extraction, and stores the
                ' exception for the caller.
                exError = ex
                .CloseArchive()
                _RemoveExtracHandler(bolExtracted)
                Return enExtractResult.ErrorExtract
            End Try
        End With
        ' Reached only after every mask was extracted without an exception.
        Return enExtractResult.Extracted
    End Function

    ''' <summary>
    ''' Mirrors the conditional AddHandler in _DecomprimiZip. RemoveHandler with AddressOf the same
    ''' method detaches that delegate.
    ''' </summary>
    Private Sub _RemoveExtracHandler(ByVal bolExtracted As Boolean)
        If bolExtracted Then RemoveHandler _objZip.OnExtractFile, AddressOf _OnExtractFile
    End Sub


    '*****************************************************************************
    '
    'La routine verifica attraverso il nostro metodo di decompressione
    ' se il file risulta danneggiato
    Public Function ZipCorrotto(ByVal strFileDaVerificare As String) As Boolean
        ' True means the file is not a valid archive or the test threw. An empty path or a missing
        ' file gives False.
        If (strFileDaVerificare <> "" AndAlso IO.File.Exists(strFileDaVerificare)) Then
            ' A separate ZipForge instance is used, so _objZip's file name and options stay
            ' untouched and its progress handlers do not fire.
            Dim objExcp As Exception
            Dim objZipMomentaneo As New ZipForge
            With objZipMomentaneo
                .FileName = strFileDaVerificare
                ' A file that is not a valid archive counts as corrupted.
                If Not .IsValidArchiveFile Then
                    Return True
                End If
                .OpenArchive(FileMode.Open, FileAccess.Read)
                _bolVerify = True
                Try
                    ' TestFiles over "*.*" checks every entry. Any exception is treated as
                    ' corruption, and the archive is closed before returning.
                    .TestFiles("*.*")
                Catch objExcp
                    .CloseArchive()
                    _bolVerify = False
                    Return True
                End Try
                _bolVerify = False
                .CloseArchive()
            End With
        End If
        Return False
    End Function


    '*****************************************************************************
    '
    ' La routine tenta di riparare uno zip. Se non può ripararlo emette errore
    Public Function RiparaZip(ByVal strFileDanneggiato As String) As Boolean
        ' An empty target name makes the two-argument overload call RepairArchive without a
        ' destination.
        Return RiparaZip(strFileDanneggiato, "")
    End Function

    '*****************************************************************************
    '
    ' La routine tenta di riparare uno zip. Se non può ripararlo emette errore
    Public Function RiparaZip(ByVal strFileDanneggiato As String, ByVal strFileRiparato As String) As Boolean
        ' The result is True only when RepairArchive returned without throwing. An invalid archive
        ' or a repair exception gives False.
        Dim bolError As Boolean = False
        If (strFileDanneggiato <> "" OrElse IO.File.Exists(strFileDanneggiato)) Then
            Dim objExcp As Exception
            ' A separate instance, as in ZipCorrotto, so _objZip and its event wiring are not
            ' involved.
            Dim objZipMomentaneo As New ZipForge
            With objZipMomentaneo
                .FileName = strFileDanneggiato
                If Not .IsValidArchiveFile Then
                    bolError = False
                Else
                    ' Opened with FileMode.Open and no access argument, unlike the read-only opens
                    ' used for testing and listing.
                    .OpenArchive(FileMode.Open)
                    Try
                        ' With no target name the parameterless RepairArchive is called, otherwise
                        ' the repaired archive goes to strFileRiparato.
                        If strFileRiparato = "" Then
                            .RepairArchive()
                        Else
                            .RepairArchive(strFileRiparato)
                        End If
                        ' Success is recorded only after the repair call returns. Finally still
                        ' closes the archive on both paths.
                        bolError = True
                    Catch objExcp
                        bolError = False
                    Finally
                        .CloseArchive()
                    End Try
                End If
            End With
        End If
        Return bolError
    End Function
    '*****************************************************************************
    '
    Private Function _RetEventOperation(ByVal objOperation As ProcessOperation) As enEventOperation
        ' Add and Update both count as Add, Test is always Verify, and every other operation is
        ' NotManaged.
        Select Case objOperation
            'File added to zip. This operation provides the current and total files and Bytes count.
            Case ProcessOperation.Add, ProcessOperation.Update
                Return enEventOperation.Add
                'Current archived file is being extracted. This operation call provides the current file and total Bytes and files count.
            Case ProcessOperation.Extract
                ' An Extract operation reported while _bolVerify is set is mapped to Verify.
                If _bolVerify Then
                    Return enEventOperation.Verify
                Else
                    Return enEventOperation.Extract
                End If

                'Current file is being tested for integrity. This operation provides the current file and total Bytes and files count.
            Case ProcessOperation.Test
                Return enEventOperation.Verify

            Case Else
                Return enEventOperation.NotManaged
        End Select
    End Function


    Private Sub _OnOverallProgress(ByVal objSender As Object, ByVal dblProgress As Double,
                                   ByVal tspTimeElapsed As TimeSpan,
                                   ByVal tspTimeLeft As TimeSpan, ByVal objOperation As ProcessOperation,
                                   ByVal objProgressPhase As ProgressPhase, ByRef bolCancel As Boolean)
        ' Overall progress uses the archive's file name, a percent of 0 and bolMinorStatus False.
        ' bolCancel is passed ByRef, so a handler that sets it True returns that value to the
        ' library's cancel argument.
        RaiseEvent ProgressStatusZip(_objZip.FileName, 0, bolCancel, False, _RetEventOperation(objOperation))

    End Sub

    Private Sub _OnFileProgress(ByVal objSender As Object, ByVal strFileName As String, ByVal dblProgress As Double, ByVal tspTimeElapsed As TimeSpan, ByVal tspTimeLeft As TimeSpan, ByVal objOperation As ProcessOperation, ByVal objProgressPhase As ProgressPhase, ByRef bolCancel As Boolean)
        ' Per-file progress forwards the entry name with bolMinorStatus True, so listeners can
        ' tell it apart from overall progress.
        RaiseEvent ProgressStatusZip(strFileName, 0, bolCancel, True, _RetEventOperation(objOperation))
    End Sub

    '*****************************************************************************
    '
    Private Sub _OnExtractFile(ByVal objSender As Object, ByRef objItem As ArchiveItem)
        ' Save extracted file name
        If objItem.FileName <> "" Then
            ' Rebuilds the destination path of each extracted entry. For example, BaseDir
            ' "C:\Out", StoredPath "docs" and FileName "a.txt" give "C:\Out\docs\a.txt" when
            ' CreateDirs is True, and "C:\Out\a.txt" when it is False.
            Dim strPath As String = _objZip.BaseDir

            If Not strPath.EndsWith(IO.Path.DirectorySeparatorChar) Then strPath += IO.Path.DirectorySeparatorChar
            If _objZip.Options.CreateDirs Then strPath += objItem.StoredPath
            ' A second check adds the separator after StoredPath. When StoredPath is empty, the
            ' path already ends with one and nothing is added.
            If Not strPath.EndsWith(IO.Path.DirectorySeparatorChar) Then strPath += IO.Path.DirectorySeparatorChar
            strPath += objItem.FileName
            ' _colExtractedFiles must already exist here, which _DecomprimiZip ensures by creating
            ' it before attaching this handler.
            _colExtractedFiles.Add(strPath)
        End If
    End Sub
End Class

' Builds a zip archive with ZipForge from a list of files and folders, showing progress in a
' frmZip window and allowing cancellation. NewZip turns each path into a file spec, either
' folder\*.* with recursion or the file itself, and derives a default archive name from the first
' entry. ExecuteZipFile then picks an unused name, opens the archive and adds each spec in turn.
' The two progress handlers, attached in the constructor, update the window and hand Annulla back
' to ZipForge as its cancel flag. When a run fails or is cancelled, the partial archive is
' deleted.
Imports System.IO
Imports ComponentAce.Compression.Archiver
Imports ComponentAce.Compression.ZipForge
Imports System.Collections.Generic

Public Class clsGestZip

    ''' <summary>
    ''' These hold the 1-based number of the spec being added and the total count. The
    ''' overall-progress handler uses them to merge per-spec progress into one bar.
    ''' </summary>
    Private _TotFileSpec As Integer
    Private _CurrFileSpec As Integer

    ''' <summary>
    ''' Both progress handlers copy this into ZipForge's cancel flag, and NewZip reports a run as
    ''' failed whenever it is True.
    ''' </summary>
    Private _Annulla As Boolean = False
    Private _ObjZip As ZipForge
    Private objFrm As frmZip
    Private _FileNameZip As String

    ''' <summary>
    ''' Set to the archive path after a successful run and to String.Empty after a cancelled one. An
    ''' exception leaves the previous value in place.
    ''' </summary>
    Public ReadOnly Property FileNameZip() As String
        Get
            Return _FileNameZip
        End Get
    End Property

    Public Property Annulla() As Boolean
        Get
            Return _Annulla
        End Get
        Set(ByVal value As Boolean)
            _Annulla = value
        End Set
    End Property

    Public Sub New()
        _ObjZip = New ZipForge

        AddHandler _ObjZip.OnOverallProgress, AddressOf _OnOverallProgress
        AddHandler _ObjZip.OnFileProgress, AddressOf _OnFileProgress

    End Sub

    Public Function NewZip(ByVal collAddress As Collection) As Boolean
        Return NewZip(String.Empty, collAddress)
    End Function

    ''' <summary>
    ''' Every entry in collAddress must exist, because GetAttributes runs outside the Try and
    ''' bridator exception reaches the caller. Folders are added recursively and files singly. A
    ''' duplicate entry makes Dictionary.Add throw, also outside the Try.
    ''' </summary>
    Public Function NewZip(ByVal strFullPathZip As String, ByVal collAddress As Collection) As Boolean

        Dim bolNewZip As Boolean

        Dim collFileSpec As New Dictionary(Of String, Boolean)

        Dim strFileNameZip As String = String.Empty
        Dim strPath As String = String.Empty
        For Each item As String In collAddress

            Dim attr As FileAttributes = FileAttributes.Normal

            attr = System.IO.File.GetAttributes(item)

            If (attr And FileAttributes.Directory) = FileAttributes.Directory Then
                ' Only the first entry gives the archive its name and folder. Example:
                ' C:\Data\Report\ produces Report.zip in C:\Data\.
                If strFileNameZip = String.Empty Then
                    item = item.TrimEnd("\"c)
                    Dim filesplit() As String = item.Split("\"c)
                    strFileNameZip = filesplit(filesplit.Length - 1)
                    strFileNameZip = strFileNameZip & ".zip"

                    For ii As Integer = 0 To filesplit.Length - 2
                        strPath = strPath & filesplit(ii) & "\"
                    Next

                End If

                If Not item.EndsWith(System.IO.Path.DirectorySeparatorChar) Then item = item & System.IO.Path.DirectorySeparatorChar

                ' The key is the folder followed by *.*, and the value True tells ExecuteZipFile
                ' to recurse into subfolders.
                collFileSpec.Add(item & "*.*", True)

            Else
                If strFileNameZip = String.Empty Then
                    ' This branch runs only while no name has been set, which means the current
                    ' item is collAddress(1). Example: C:\Docs\a.txt produces a.zip in C:\Docs.
                    strFileNameZip = System.IO.Path.GetFileNameWithoutExtension(collAddress(1).ToString)
                    strFileNameZip = strFileNameZip & ".zip"

                    strPath = System.IO.Path.GetDirectoryName(collAddress(1).ToString)
                End If

                collFileSpec.Add(item, False)

            End If
        Next

        ' A caller-supplied strFullPathZip overrides the derived name, although ExecuteZipFile may
        ' still rename it.
        If strFullPathZip = String.Empty Then strFullPathZip = System.IO.Path.Combine(strPath, strFileNameZip)

        Try
            ' strFullPathZip is passed ByRef, so a renamed path such as name(2).zip comes back
            ' here. That returned path is what FileNameZip and the cleanup below use.
            bolNewZip = ExecuteZipFile(5, strFullPathZip, collFileSpec) AndAlso Not _Annulla
            _FileNameZip = If(bolNewZip, strFullPathZip, String.Empty)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Errore in creazione zip", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Finally
            ' Deletes the archive after any failure or cancellation. Any error from the delete
            ' itself is discarded.
            If _Annulla OrElse Not bolNewZip Then
                If System.IO.File.Exists(strFullPathZip) Then
                    Try
                        System.IO.File.Delete(strFullPathZip)
                    Catch errdel As Exception

                    End Try
                End If
            End If
        End Try

        Return bolNewZip

    End Function

    ''' <summary>
    ''' Returns True once every spec has been added. ZipForge errors propagate to the caller, but
    ''' only after the archive and the window have been closed.
    ''' </summary>
    Private Function ExecuteZipFile(ByVal bytCompressione As Byte, ByRef strFullPathZip As String, ByVal colFileSpec As Dictionary(Of String, Boolean)) As Boolean

        If strFullPathZip = "" Then Return False

        Dim numCopie As Integer = 1
        'devo controllare se il file esiste già
        Do While System.IO.File.Exists(strFullPathZip)

            numCopie = numCopie + 1

            Dim strName As String = System.IO.Path.GetFileNameWithoutExtension(strFullPathZip)

            ' Example: if report.zip exists, the first try is report(2).zip. On the next pass,
            ' everything from the last ( is cut and report(3).zip is tried. A name that already
            ' contains ( is cut in the same way.
            Dim indCopie As Integer = strName.LastIndexOf("("c)
            If indCopie >= 0 Then
                strName = strName.Substring(0, indCopie)
            End If

            strName = strName & String.Format("({0}).zip", numCopie)

            Dim pathFile As String = System.IO.Path.GetDirectoryName(strFullPathZip)

            strFullPathZip = System.IO.Path.Combine(pathFile, strName)

        Loop


        ' The window is shown modeless. The DoEvents calls here and in the handlers keep it
        ' painting and responsive to input while work runs.
        objFrm = New frmZip(Me)
        objFrm.prgZip.Minimum = 0
        objFrm.prgZip.Maximum = 100
        objFrm.Show()

        Dim bolCreaArc As Boolean = False
        With _ObjZip
            Try

                Dim pathFileZip As String = System.IO.Path.GetDirectoryName(strFullPathZip)
                If Not System.IO.Directory.Exists(pathFileZip) Then
                    System.IO.Directory.CreateDirectory(pathFileZip)
                End If

                .FileName = strFullPathZip
                .OpenArchive(FileMode.OpenOrCreate)
                ' Recorded right after OpenArchive succeeds, so the Finally block calls
                ' CloseArchive only for an archive that is actually open.
                bolCreaArc = True

                .Zip64Mode = Zip64Mode.Auto

                .CompressionMode = bytCompressione

                .CompressionMethod = CompressionMethod.Deflated

                .Options.StorePath = StorePathMode.FullPath
                .Options.Overwrite = OverwriteMode.Always

                ' The counters are reset before the loop so that the overall-progress handler
                ' ignores any progress reported before the first spec starts.
                _CurrFileSpec = 0
                _TotFileSpec = colFileSpec.Count

                Dim itemFileSpec As String
                Dim bolRecurse As Boolean
                For Each itemFileSpec In colFileSpec.Keys
                    System.Windows.Forms.Application.DoEvents()

                    _CurrFileSpec = _CurrFileSpec + 1
                    bolRecurse = colFileSpec(itemFileSpec)
                    ' Recurse is set for each spec, so folder specs descend into subfolders while
                    ' single-file specs do not.
                    .Options.Recurse = bolRecurse
                    .AddFiles(itemFileSpec, FileAttributes.Normal Or FileAttributes.Archive Or
         FileAttributes.ReadOnly Or FileAttributes.Compressed Or
         FileAttributes.Encrypted)
                Next


            Catch ex As Exception
                Throw ex
            Finally
                If bolCreaArc Then .CloseArchive()
                objFrm.Close()
                objFrm.Dispose()
            End Try
        End With

        Return True

    End Function

    Private Sub _OnFileProgress(ByVal objSender As Object, ByVal strFileName As String, ByVal dblProgress As Double, ByVal tspTimeElapsed As System.TimeSpan, ByVal tspTimeLeft As System.TimeSpan, ByVal objOperation As ComponentAce.Compression.Archiver.ProcessOperation, ByVal objProgressPhase As ComponentAce.Compression.Archiver.ProgressPhase, ByRef bolCancel As Boolean)
        System.Windows.Forms.Application.DoEvents()

        ' Shows just the file name of the entry ZipForge is currently processing, without its
        ' folder.
        objFrm.lblFileZipped.Text = Path.GetFileName(strFileName)


        If _Annulla Then
            bolCancel = True
        End If

    End Sub

    Private Sub _OnOverallProgress(ByVal objSender As Object, ByVal dblProgress As Double, ByVal tspTimeElapsed As System.TimeSpan, ByVal tspTimeLeft As System.TimeSpan, ByVal objOperation As ComponentAce.Compression.Archiver.ProcessOperation, ByVal objProgressPhase As ComponentAce.Compression.Archiver.ProgressPhase, ByRef bolCancel As Boolean)
        System.Windows.Forms.Application.DoEvents()

        ' While the counter is still 0, the formula below would give a negative position, so
        ' progress reported before any spec starts is ignored.
        If _CurrFileSpec <> 0 Then
            ' Example: with 4 specs, when the 3rd spec is at 50, the bar shows (2/4)*100 + 50/4 =
            ' 62.5, which Convert rounds to 62. Values outside the bar's range are skipped.
            Dim val As Double = ((_CurrFileSpec - 1) / _TotFileSpec) * 100

            val = val + (dblProgress / _TotFileSpec)
            If objFrm.prgZip.Minimum <= val AndAlso objFrm.prgZip.Maximum >= val Then
                objFrm.prgZip.Value = Convert.ToInt32(val)
            End If

        End If

        If _Annulla Then
            bolCancel = True
        End If

    End Sub

End Class

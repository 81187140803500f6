Imports System.IO
Imports Bridator.Framework.Base.Pres_GestioneFormApplicativo
Imports Bridator.Framework.Base.Serv_Messaggi

'''	<summary>
'''	Classe contenente Utility generiche per la gestione delle periferiche Disk Drive
'''	</summary>
Public Class GestioneDiskDrive

    ''' <summary>
    ''' Holds only shared members. The private constructor keeps the class from being
    ''' instantiated.
    ''' </summary>
    Private Sub New()

    End Sub


    '''	<summary>
    '''	Verifica che il drive sia disponibile alla scrittura
    '''	</summary>
    Public Shared Function CheckDriveRemovable(ByVal chrDrive As Char) As Boolean

        Dim bolCheckDrive As Boolean = False

        Dim objStream As FileStream

        ' First stage: the medium must be ready and completely empty. A disk with data, or one
        ' whose space cannot be read, prompts for another disk. OK retries and Cancel gives
        ' up.
        Do
            ' Verifico se il device è ready oppure empty
            If CheckDriveReady(chrDrive) = False Then
                Return False
            End If

            Dim myRetFreeSpace As New RetDiskSpaceFree
            myRetFreeSpace = GestioneDiskDrive.GetDiskSpaceFree(chrDrive)

            ' DiskEmpty is set only when every cluster is free, so a disk holding any file
            ' fails here.
            If myRetFreeSpace.DiskEmpty = True And myRetFreeSpace.DiskError = False Then
                Exit Do
            Else
                ' Inserisci il disco che si desidera utilizzare nel device prescelto. Premere OK per continuare o CANCEL per interrompere.
                If Messaggi.Messaggio(ServMessaggi.DiskError, chrDrive & ":") = DialogResult.Cancel Then
                    Return False
                End If
            End If

        Loop

        Do
            Try

                ' Second stage proves the drive accepts writes by creating and removing a file
                ' at the root. Any exception, not only write protection, shows the
                ' protected-disk prompt and retries on OK.
                objStream = File.Open(chrDrive & ":\TESTFILE", FileMode.Create, FileAccess.Write, FileShare.Write)

                objStream.Close()

                File.Delete(chrDrive & ":\TESTFILE")

                bolCheckDrive = True
                Exit Do

            Catch ex As System.Exception

                ' Il device prescelto è protetto in scrittura
                If Messaggi.Messaggio(ServMessaggi.ProtectedWriteDisk, chrDrive & ":") = DialogResult.Cancel Then
                    Return False
                End If

            Finally
                objStream = Nothing

            End Try

        Loop

        ' Both loops leave only through a Return False or through the Exit Do after success,
        ' so this always returns True.
        Return bolCheckDrive

    End Function

    '''	<summary>
    '''	Verifica che il drive sia disponibile in lettura
    '''	</summary>
    Public Shared Function CheckDriveReady(ByVal chrDrive As Char) As Boolean

        Dim bolResult As Boolean = False

        ' Dir throws when the drive has no medium or is not ready. The user may retry with OK
        ' as often as needed.
        Do

            Try

                Dir(chrDrive & ":\", FileAttribute.Normal)

                bolResult = True
                Exit Do

            Catch ex As System.Exception

                If Messaggi.Messaggio(ServMessaggi.ReadyDisk, chrDrive & ":") = DialogResult.Cancel Then

                    bolResult = False
                    Exit Do

                End If

            End Try

        Loop

        Return bolResult

    End Function

    '''	<summary>
    '''	Restituisce lo spazio disponibile all'interno del cd/dvd
    '''	</summary>
    Public Shared Function GetDiskSpaceFree(ByVal chrDrive As Char) As RetDiskSpaceFree

        Dim intSectorsPerCluster As Int32
        Dim intBytesPerSector As Int32
        Dim intFreeClusters As Int32
        Dim intTotalClusters As Int32
        Dim intFreeSpace As Int64
        Dim intDiskCapacity As Int64
        Dim intRetValue As Int32
        Dim strDrive As String

        Dim myRetFreeSpace As RetDiskSpaceFree

        strDrive = chrDrive & ":" & "\"

        ' On API failure only DiskError is set, and capacity and free space stay zero.
        intRetValue = WinApi.GetDiskFreeSpace(strDrive, intSectorsPerCluster, intBytesPerSector, intFreeClusters, intTotalClusters)

        If CBool(intRetValue) = False Then
            myRetFreeSpace.DiskError = True
        Else

            'Are we totally empty ?
            intDiskCapacity = CLng(intTotalClusters) * intSectorsPerCluster * intBytesPerSector
            ' Example: 80 free clusters, 4 sectors per cluster and 512 bytes per sector give
            ' 163,840 bytes.
            intFreeSpace = CLng(intFreeClusters) * intSectorsPerCluster * intBytesPerSector

            'Yes, freespace and diskcapacity must be identical
            ' Format could be used
            If intDiskCapacity = intFreeSpace Then

                myRetFreeSpace.DiskEmpty = True

            End If

            myRetFreeSpace.DiskCapacity = intDiskCapacity
            myRetFreeSpace.FreeSpace = intFreeSpace

        End If

        Return myRetFreeSpace

    End Function


    '''	<summary>
    '''	Scrittura Volume Label.
    '''	</summary>
    Public Shared Function WriteVolumeLabel(ByVal chrDrive As Char, ByVal strLabel As String) As Boolean

        Try

            Dim intRet As Int32
            Dim strDrive As String
            strDrive = chrDrive & ":" & "\"

            ' An API failure is reported to the user. An exception returns False without any
            ' message.
            intRet = WinApi.SetVolumeLabel(strDrive, strLabel)

            If CBool(intRet) = False Then
                Messaggi.Messaggio(ServMessaggi.WriteVolumeLabel, chrDrive & ":")
                Return False
            End If

        Catch e As Exception

            Return False

        End Try

        Return True

    End Function


End Class

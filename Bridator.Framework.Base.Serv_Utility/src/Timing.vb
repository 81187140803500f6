''' <summary>
''' Measures the milliseconds between a BeginTime call and the matching EndTime call on the same
''' instance, then reports the text to the debug listener, the console, a message box or a
''' ProfileOutput delegate. The shared intIndenta counter rises on each begin and falls on each end,
''' so nested timings are indented three spaces per level. Each BeginTime needs one EndTime, or all
''' later output stays shifted. The shared colDebugOutputFile table holds open DebugOutputFile
''' objects by name. Its "DefaultDebugFile" entry names the file that the description-only BeginTime
''' writes to through DebugOutputFile.Write.
''' </summary>
Public Class Timing

    Private _intTimeBegin As Integer
    Private _strDescription As String
    Private _enumOutputType As TimingOutput
    Private _delPointer As ProfileOutput
    Private _intMemoryBegin As Integer
    Private _objDebugOutputFile As DebugOutputFile

    ''' <summary>
    ''' Besides file-name entries, the table holds the "DefaultDebugFile" key, whose value is itself
    ''' a key to look up here.
    ''' </summary>
    Public Shared colDebugOutputFile As New System.Collections.Hashtable()
    ''' <summary>
    ''' Starts at -1, so the first BeginTime brings it to 0 and top-level lines get no indent.
    ''' </summary>
    Public Shared intIndenta As Integer = -1

    ' Millisecondi dall'avvio del sistema, come timeGetTime di winmm.dll (assente sotto Mono).
    Private Shared Function TimeGetTime() As Integer
        Return Environment.TickCount
    End Function

    Public Enum TimingOutput
        None = 0
        Debug = 1
        Console = 2
        MsgBox = 3
    End Enum

    Public Delegate Sub ProfileOutput(ByVal strDescrizione As String, ByVal strTempo As String)

    Public Sub BeginTime()
        _BeginTime()
    End Sub

    ''' <summary>
    ''' With no DefaultDebugFile key or an empty value, output falls back to Debug. If the named
    ''' file is not in the table, an ApplicationException is raised. Otherwise the file's Write
    ''' becomes the delegate and the output type stays None.
    ''' </summary>
    Public Sub BeginTime(ByVal strDescription As String, Optional ByVal bolInMemory As Boolean = False)
        Dim strDebugFileName As String = ""
        If colDebugOutputFile.ContainsKey("DefaultDebugFile") Then
            strDebugFileName = Convert.ToString(colDebugOutputFile("DefaultDebugFile"))
            If strDebugFileName = "" Then
                _BeginTime(strDescription, TimingOutput.Debug)
                Exit Sub
            End If
        Else
            _BeginTime(strDescription, TimingOutput.Debug)
            Exit Sub
        End If
        If colDebugOutputFile.ContainsKey(strDebugFileName) Then
            Dim objDebugOutputFile As DebugOutputFile = CType(colDebugOutputFile(strDebugFileName), DebugOutputFile)
            _BeginTime(strDescription, , AddressOf objDebugOutputFile.Write)
        Else
            Dim ex As New ApplicationException("Debug output file " & strDebugFileName & " non aperto")
            Throw ex
        End If


    End Sub

    Public Sub BeginTime(ByVal strDescription As String, ByVal enumOutputType As TimingOutput)
        _BeginTime(strDescription, enumOutputType)
    End Sub

    Public Sub BeginTime(ByVal strDescription As String, ByVal delPointer As ProfileOutput)
        _BeginTime(strDescription, , delPointer)
    End Sub

    ''' <summary>
    ''' Every public overload ends here. It overwrites any timing in progress on this instance, yet
    ''' still raises the shared indent level.
    ''' </summary>
    Private Sub _BeginTime(Optional ByVal strDescription As String = Nothing, Optional ByVal enumOutputType As TimingOutput = TimingOutput.None, Optional ByVal delPointer As ProfileOutput = Nothing)
        _strDescription = strDescription
        _enumOutputType = enumOutputType
        _delPointer = delPointer
        _intTimeBegin = TimeGetTime()
        _intMemoryBegin = _GetPrivateMemorySize()
        intIndenta += 1
    End Sub

    ''' <summary>
    ''' Example: "Load" begun at level 1, ended 250 ms later, returns "   Load: 250 ms", and the
    ''' delegate gets "   Load: " and "250 ms". With bolOnlyDescription, only the indented
    ''' description is reported.
    ''' </summary>
    Public Function EndTime(Optional ByVal bolInMemory As Boolean = False, Optional ByVal bolOnlyDescription As Boolean = False) As String
        Dim intTimeEnd As Integer = TimeGetTime()
        Dim intTimeDiff As Integer = intTimeEnd - _intTimeBegin
        Dim strInfoMemory As String = ""
        If Not bolOnlyDescription AndAlso _strDescription <> "" Then
            _strDescription &= ": "
        End If
        ' Captured before the time is appended, so the delegate receives description and time as
        ' separate arguments.
        Dim strDelegateDescription As String = _GetIndenta() & _strDescription
        If Not bolOnlyDescription Then
            _strDescription &= intTimeDiff & " ms" & strInfoMemory
        End If
        _strDescription = _GetIndenta() & _strDescription
        ' Lowered only after both indents are built, so this line keeps its own nesting level.
        intIndenta -= 1

        If _enumOutputType = TimingOutput.Debug Then
            System.Diagnostics.Debug.WriteLine(_strDescription)
        ElseIf _enumOutputType = TimingOutput.Console Then
            Console.WriteLine(_strDescription)
        ElseIf _enumOutputType = TimingOutput.MsgBox Then
            MsgBox(_strDescription)
        End If

        If _delPointer IsNot Nothing Then
            _delPointer.Invoke(strDelegateDescription, intTimeDiff & " ms" & strInfoMemory)
        End If

        Return _strDescription
    End Function

    Private Function _GetIndenta() As String
        If intIndenta <= 0 Then
            Return String.Empty
        Else
            ' Level 2 gives six spaces.
            Return StrDup(intIndenta * 3, " ")
        End If
    End Function

    Private Function _GetPrivateMemorySize() As Integer
        Dim p As Process = Process.GetCurrentProcess
        ' PrivateMemorySize64 is in bytes, so dividing by 1024 gives kilobytes. CInt rounds the
        ' Double quotient to the nearest integer.
        Dim intMemory As Integer = CInt(p.PrivateMemorySize64 / 1024)
        Return intMemory
    End Function

End Class

''' <summary>
''' Wraps an appending StreamWriter. Write does nothing before Open or after Close, and once
''' BeginStringBuilder is called, lines go to the in-memory builder instead of the file.
''' </summary>
Public Class DebugOutputFile
    Private _strFileName As String
    Private _objStream As System.IO.StreamWriter
    Friend _objStringBuilder As System.Text.StringBuilder

    Public ReadOnly Property Name() As String
        Get
            Return _strFileName
        End Get
    End Property

    ''' <summary>
    ''' With bolDelete the old file is removed so the log starts empty; otherwise AppendText keeps
    ''' its content.
    ''' </summary>
    Public Sub Open(ByVal strFileName As String, Optional ByVal bolDelete As Boolean = False)
        _strFileName = strFileName
        If bolDelete And System.IO.File.Exists(strFileName) Then
            System.IO.File.Delete(strFileName)
        End If
        _objStream = System.IO.File.AppendText(strFileName)
    End Sub

    Public Sub Close()
        If _objStream Is Nothing Then
            Return
        End If
        _strFileName = Nothing
        _objStream.Close()
        _objStream = Nothing
    End Sub

    ''' <summary>
    ''' Matches the ProfileOutput signature so it can serve as that delegate. An empty description
    ''' gives a blank line, and the flush keeps the file current after each call.
    ''' </summary>
    Public Sub Write(ByVal strDescrizione As String, ByVal strTempo As String)
        If _objStream Is Nothing Then
            Return
        End If
        If strDescrizione = String.Empty Then
            If _objStringBuilder IsNot Nothing Then
                _objStringBuilder.Append(strDescrizione & vbCrLf)
            Else
                _objStream.WriteLine("")
            End If
        Else
            If _objStringBuilder IsNot Nothing Then
                _objStringBuilder.Append(DateTime.Now.ToLongTimeString & ": " & strDescrizione & " - " & strTempo & vbCrLf)
            Else
                _objStream.WriteLine("{0}: {1} - {2}", DateTime.Now.ToLongTimeString, strDescrizione, strTempo)
            End If
        End If
        _objStream.Flush()
    End Sub

    ''' <summary>
    ''' Repeated calls reuse the existing builder and keep its text.
    ''' </summary>
    Public Sub BeginStringBuilder()
        If _objStringBuilder Is Nothing Then
            _objStringBuilder = New System.Text.StringBuilder()
        End If
    End Sub

    Public Function DescrizioneStringBuilder() As String
        If _objStringBuilder Is Nothing Then
            Return String.Empty
        Else
            Return _objStringBuilder.ToString
        End If
    End Function
End Class

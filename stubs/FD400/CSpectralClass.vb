' Stand-in for the maker's FD400 COM component (FD400.CSpectralClass), which can't be had here:
' the unit's live streams through the Sax port, event and manual recordings of the spectral
' stream, and loading a recording back.

Public Class CSpectralClass

    Private Const SPECSIZE As Integer = 77
    ''' <summary>
    ''' A recording holds 100 spectral frames, 10 s of the stream; the one that triggered it is
    ''' the 51st.
    ''' </summary>
    Private Const RECORDS As Integer = 100
    Private Const STATUSLO As Integer = 72
    Private Const ZONENO As Integer = 74

    Private WithEvents oSerial As Sax.CSerialClass
    Private ReadOnly lastFrames As New Queue(Of Byte())
    Private saveMask As Integer
    Private lastStatus As Integer
    ' Frames still to come before a triggered recording is written; 0 when none is pending.
    Private framesToGo As Integer
    Private triggerTime As Date
    Private loaded(RECORDS - 1)() As Byte
    Private loadedTime As String = ""

    Public Event SpectralReady(ByVal vSpectral As Object)
    Public Event RawReady(ByVal vRaw As Object, ByVal Ref As Short, ByVal APD As Short, ByVal Noise As Short)
    Public Event RawReflReady(ByVal vRaw As Object, ByVal Status As Integer)
    Public Event StatusReady(ByVal vStatus As Object)
    Public Event OnSaveFile(ByRef FileHead As String, ByRef ZONE As Short, ByRef FileSeq As Short)
    Public Event SaveEvent()
    Public Event SaveComplete(ByVal Filename As String, ByVal Param As Boolean, ByVal hrResult As Integer)

    Public Sub Init(ByVal pSerial As Sax.CSerialClass)
        oSerial = pSerial
    End Sub

    ''' <summary>
    ''' True starts the stream the type names (for the zone Index where it is per zone) in place
    ''' of any other; False stops it.
    ''' </summary>
    Public WriteOnly Property Live(ByVal DataType As eLiveType, ByVal Index As Short) As Boolean
        Set(ByVal value As Boolean)
            If Not value Then
                oSerial.Write("")
                Return
            End If
            Select Case DataType
                Case eLiveType.lvlSpectral, eLiveType.ltZone
                    oSerial.Stream("SPEC " & Index, SPECSIZE, DataType)
                Case eLiveType.lvlTime
                    oSerial.Stream("RAWCOL " & Index, 260, DataType)
                Case eLiveType.luCable
                    oSerial.Stream("CABLE", 106, DataType)
                Case eLiveType.luStatus
                    oSerial.Stream("ZSTATUS", 100, DataType)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Spectral frames whose status sets one of these bits (eAlarmStatus), where the frame before
    ''' had none of them, start a recording; 0 records nothing.
    ''' </summary>
    Public Sub SaveOn(ByVal StatusWord As Short)
        saveMask = StatusWord
    End Sub

    ''' <summary>
    ''' Records the 50 spectral frames before and the 50 after now.
    ''' </summary>
    Public Sub Save()
        If framesToGo = 0 Then Trigger()
    End Sub

    ''' <summary>
    ''' Loads a recording: Data, Status and Time then give its frames.
    ''' </summary>
    Public Sub Load(ByVal Filename As String)
        Dim section As Dictionary(Of String, String) = ReadIni(Filename)("Recording")
        Dim frames(RECORDS - 1)() As Byte
        For i As Integer = 0 To RECORDS - 1
            Dim hex As String = section("R" & i)
            frames(i) = New Byte(SPECSIZE - 1) {}
            For b As Integer = 0 To SPECSIZE - 1
                frames(i)(b) = Convert.ToByte(hex.Substring(2 * b, 2), 16)
            Next
        Next
        loaded = frames
        loadedTime = section("TIME")
    End Sub

    ''' <summary>
    ''' Frame Index (0 to 99) of the loaded recording, 77 bytes as the stream sends them, with the
    ''' recording's zone in bytes 74 and 75.
    ''' </summary>
    Public ReadOnly Property Data(ByVal Index As Short) As Object
        Get
            Return loaded(Index)
        End Get
    End Property

    Public ReadOnly Property Status(ByVal Index As Short) As Short
        Get
            Return BitConverter.ToInt16(loaded(Index), STATUSLO)
        End Get
    End Property

    Public ReadOnly Property Time As String
        Get
            Return loadedTime
        End Get
    End Property

    Private Sub oSerial_DataReady(ByVal SaxData As Object, ByVal ID As Integer) Handles oSerial.DataReady
        Dim frame() As Byte = CType(SaxData, Byte())
        Select Case CType(ID, eLiveType)
            Case eLiveType.lvlSpectral, eLiveType.ltZone
                RaiseEvent SpectralReady(frame)
                Record(frame)
            Case eLiveType.lvlTime
                RaiseEvent RawReflReady(Words(frame, 0, 128), BitConverter.ToUInt16(frame, 256))
            Case eLiveType.luCable
                RaiseEvent RawReady(Words(frame, 6, 50), BitConverter.ToInt16(frame, 0), BitConverter.ToInt16(frame, 2), BitConverter.ToInt16(frame, 4))
            Case eLiveType.luStatus
                RaiseEvent StatusReady(Words(frame, 0, 50))
        End Select
    End Sub

    Private Shared Function Words(ByVal frame() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer()
        Dim values(count - 1) As Integer
        For i As Integer = 0 To count - 1
            values(i) = BitConverter.ToUInt16(frame, offset + 2 * i)
        Next
        Return values
    End Function

    ''' <summary>
    ''' Keeps the last 100 spectral frames and writes a recording 50 frames after its trigger.
    ''' </summary>
    Private Sub Record(ByVal frame() As Byte)
        lastFrames.Enqueue(frame)
        If lastFrames.Count > RECORDS Then lastFrames.Dequeue()
        Dim status As Integer = BitConverter.ToUInt16(frame, STATUSLO)
        If framesToGo = 0 AndAlso (status And saveMask And Not lastStatus) <> 0 Then
            Trigger()
            RaiseEvent SaveEvent()
        End If
        lastStatus = status
        If framesToGo > 0 Then
            framesToGo -= 1
            If framesToGo = 0 Then WriteRecording()
        End If
    End Sub

    Private Sub Trigger()
        framesToGo = RECORDS \ 2
        triggerTime = Now
    End Sub

    ''' <summary>
    ''' The host names the file (head, zone, sequence number) through OnSaveFile; the recording is
    ''' an INI text file whose [Recording] section holds the time and the 100 frames in hex (R0 to
    ''' R99), each with the host's zone, missing ones (the stream had just started) as zeros.
    ''' WriteBinFile then adds the parameters.
    ''' </summary>
    Private Sub WriteRecording()
        Dim head As String = "", zone As Short, seq As Short
        RaiseEvent OnSaveFile(head, zone, seq)
        ' The component takes Windows paths.
        Dim name As String = String.Format("{0}.{1:000}.{2:000}.calbetor", head.Replace("\"c, Path.DirectorySeparatorChar), zone, seq)
        Try
            Dim lines As New List(Of String) From {"[Recording]", "TIME=" & triggerTime.ToString("yyyy-MM-dd HH:mm:ss")}
            Dim frames As New List(Of Byte())
            For i As Integer = lastFrames.Count To RECORDS - 1
                frames.Add(New Byte(SPECSIZE - 1) {})
            Next
            frames.AddRange(lastFrames)
            For i As Integer = 0 To RECORDS - 1
                Dim frame() As Byte = CType(frames(i).Clone(), Byte())
                BitConverter.GetBytes(zone).CopyTo(frame, ZONENO)
                lines.Add("R" & i & "=" & BitConverter.ToString(frame).Replace("-", ""))
            Next
            File.WriteAllLines(name, lines)
            RaiseEvent SaveComplete(name, True, 0)
        Catch ex As Exception
            RaiseEvent SaveComplete(name, False, ex.HResult)
        End Try
    End Sub

End Class

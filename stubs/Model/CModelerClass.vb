' Stand-in for the maker's Model COM component (Model.CModelerClass), which can't be had here: it
' runs the stand-in unit's detection again over a loaded recording with a parameter set's values.

Public Class CModelerClass

    Private Const RECORDS As Integer = 100
    Private Shared ReadOnly EventBit() As eAlarmStatus = {eAlarmStatus.axEVENT1, eAlarmStatus.axEVENT2}
    Private Shared ReadOnly AlarmBit() As eAlarmStatus = {eAlarmStatus.axALRM1, eAlarmStatus.axALRM2}

    Private ReadOnly integrators(1, RECORDS - 1) As Integer
    Private ReadOnly thresholds(1) As Integer
    Private ReadOnly statuses(RECORDS - 1) As Short

    ''' <summary>
    ''' For each processor n (1, 2) and frame (10 a second): the signal is the mean of the bins
    ''' from LFn to HFn (10 Hz a bin) times G / 20. The integrator adds what the signal has over
    ''' Ln, or loses Tn while the signal is not over it, and stays 0 for Mn frames after an event.
    ''' An integrator that reaches the threshold Ln * Dn is an event (if En is on) and starts
    ''' again from 0; Cn events within the last Wn frames are an alarm.
    ''' </summary>
    Public Sub Calc(ByVal pParam As CParametersClass, ByVal pSpectral As CSpectralClass)
        Array.Clear(statuses, 0, RECORDS)
        For p As Integer = 0 To 1
            Dim n As String = CStr(p + 1)
            Dim gain As Double = CDbl(pParam.Value("G")) / 20
            Dim level As Integer = CInt(pParam.Value("L" & n))
            Dim low As Integer = Math.Max(0, CInt(pParam.Value("LF" & n)) \ 10)
            Dim high As Integer = Math.Min(59, CInt(pParam.Value("HF" & n)) \ 10 - 1)
            Dim tolerance As Integer = CInt(pParam.Value("T" & n))
            Dim count As Integer = CInt(pParam.Value("C" & n))
            Dim window As Integer = CInt(pParam.Value("W" & n))
            Dim mask As Integer = CInt(pParam.Value("M" & n))
            Dim enabled As Boolean = CBool(pParam.Value("E" & n))
            thresholds(p) = level * CInt(pParam.Value("D" & n))

            Dim integrator As Integer = 0
            Dim masked As Integer = 0
            Dim events As New Queue(Of Integer)
            For i As Integer = 0 To RECORDS - 1
                Dim bins() As Byte = CType(pSpectral.Data(CShort(i)), Byte())
                Dim sum As Integer = 0
                For b As Integer = low To high
                    sum += bins(b)
                Next
                Dim signal As Double = sum / Math.Max(1, high - low + 1) * gain
                If masked > 0 Then
                    masked -= 1
                    integrator = 0
                ElseIf signal > level Then
                    integrator = Math.Min(65535, integrator + CInt(signal - level))
                Else
                    integrator = Math.Max(0, integrator - tolerance)
                End If
                integrators(p, i) = integrator
                If enabled AndAlso integrator >= thresholds(p) Then
                    statuses(i) = statuses(i) Or EventBit(p)
                    events.Enqueue(i)
                    While events.Count > 0 AndAlso events.Peek() <= i - window
                        events.Dequeue()
                    End While
                    If events.Count >= count Then statuses(i) = statuses(i) Or AlarmBit(p)
                    integrator = 0
                    masked = mask
                End If
            Next
        Next
    End Sub

    Public ReadOnly Property Integrator1(ByVal Index As Short) As Integer
        Get
            Return integrators(0, Index)
        End Get
    End Property

    Public ReadOnly Property Integrator2(ByVal Index As Short) As Integer
        Get
            Return integrators(1, Index)
        End Get
    End Property

    Public ReadOnly Property Threshold1 As Integer
        Get
            Return thresholds(0)
        End Get
    End Property

    Public ReadOnly Property Threshold2 As Integer
        Get
            Return thresholds(1)
        End Get
    End Property

    ''' <summary>
    ''' The frame's event and alarm bits as the model finds them (eAlarmStatus).
    ''' </summary>
    Public ReadOnly Property Status(ByVal Index As Short) As Short
        Get
            Return statuses(Index)
        End Get
    End Property

End Class

' A graph marker control, coloured by its event or alarm kind and placed horizontally by
' data-point index. MinX, MaxX and NumPoints set a linear pixels-per-point scale, and Index and
' Position convert between point index and pixel. Set the range properties before Index or
' Position: Left is only recomputed when Index or Position is assigned, not when the range
' changes.
Imports CALBETOR.SPIDeR

Public Class EventMarker
    Enum eEventType
        Event1
        Event2
        Alarm1
        Alarm2
    End Enum

    Private graphIndex As Integer = 0
    Private graphMinX As Integer
    Private graphMaxX As Integer
    Private graphNumPoints As Integer = 1
    ''' <summary>
    ''' Pixels per data point, recomputed as (MaxX - MinX) / NumPoints whenever any of the three
    ''' changes; for example 0, 500 and 100 give 5.0.
    ''' </summary>
    Private graphScale As Double = 1.0
    Private eventType As eEventType

    Public Sub New(ByVal newType As eEventType, ByVal newIndex As Integer)
        InitializeComponent()

        ' The marker starts hidden, so the caller must show it.
        Me.Visible = False
        Select Case newType
            Case EventMarker.eEventType.Event1
                Me.BackColor = Common.Constants.Event1Color
            Case EventMarker.eEventType.Event2
                Me.BackColor = Common.Constants.Event2Color
            Case EventMarker.eEventType.Alarm1
                Me.BackColor = Common.Constants.Alarm1Color
            Case EventMarker.eEventType.Alarm2
                Me.BackColor = Common.Constants.Alarm2Color
        End Select
        eventType = newType
        Index = newIndex

    End Sub

    Public Property Index() As Integer
        Get
            Return Me.graphIndex
        End Get
        Set(ByVal Value As Integer)
            graphIndex = Value
            ' Half the width is subtracted so the marker is centred on the point's pixel; index
            ' 10, scale 5, MinX 0 and Width 8 give Left 46.
            Left = CInt(graphMinX + graphIndex * graphScale - Me.Width / 2)
        End Set
    End Property
    Public Property Position() As Integer    'in pixels
        Get
            Position = CInt(graphMinX + graphIndex * graphScale)
        End Get
        Set(ByVal Value As Integer)
            ' Pixels too close to either edge are clamped before they are converted to an index.
            If Value < graphMinX + Me.Width / 2 Then
                Value = graphMinX
            ElseIf Value > graphMaxX - Me.Width / 2 Then
                Value = CInt(graphMaxX - Me.Width / 2)
            End If
            ' With no pixels between MinX and MaxX, every position maps to index 0.
            If graphScale <= 0 Then
                graphIndex = 0
            Else
                ' CInt rounds to the nearest point; pixel 47 with MinX 0 and scale 5 gives 9.4, so
                ' index 9.
                graphIndex = CInt((Value - graphMinX) / graphScale)
            End If
            Left = CInt(graphMinX + graphIndex * graphScale - Me.Width / 2)
        End Set
    End Property
    Public Property MinX() As Integer
        Get
            Return graphMinX
        End Get
        Set(ByVal Value As Integer)
            graphMinX = Value
            graphScale = (graphMaxX - graphMinX) / graphNumPoints
        End Set
    End Property
    Public Property MaxX() As Integer
        Get
            Return graphMaxX
        End Get
        Set(ByVal Value As Integer)
            graphMaxX = Value
            graphScale = (graphMaxX - graphMinX) / graphNumPoints
        End Set
    End Property
    Public Property NumPoints() As Integer
        Get
            Return graphNumPoints
        End Get
        Set(ByVal Value As Integer)
            graphNumPoints = Value
            graphScale = (graphMaxX - graphMinX) / graphNumPoints
        End Set
    End Property

End Class

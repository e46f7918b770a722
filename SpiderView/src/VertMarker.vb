''' <summary>
''' Draggable vertical line over a graph's plot area, placed by a data index as an EventMarker is.
''' </summary>
Public Class VertMarker
    Inherits EventMarker

    Public Sub New()
        MyBase.New(EventMarker.eEventType.Event1, 0)
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' Index shown at the left edge of the graph; the replay graphs start at 0.
    ''' </summary>
    Public Property Reference() As Integer

    ''' <summary>
    ''' Fits the marker to a plot area (left and right edge, top, height) and places it at its index again.
    ''' </summary>
    Public Sub Reset(ByVal newMinX As Integer, ByVal newMaxX As Integer, ByVal newTop As Integer, ByVal newHeight As Integer)
        MaxX = newMaxX
        MinX = newMinX
        Top = newTop
        Height = newHeight
        Index = Index
    End Sub

End Class

' Stand-in for the maker's FD400 COM component (FD400.CParametersClass), which can't be had here:
' the unit's parameter set by tag, moved to and from the unit through the Sax port, .prm settings
' files and the parameter block of a recording.

Public Class CParametersClass

    ' The bits of eAPUInfo.
    Private Const HEADER As Integer = 1
    Private Const MAP As Integer = 2
    Private Const ZONE As Integer = 4
    Private Const CPNS As Integer = 8

    ''' <summary>
    ''' The unit's own values; every other tag belongs to a hyperzone. VER is read, never written.
    ''' </summary>
    Private Shared ReadOnly HeaderTags() As String = {"MODEL", "VER", "SERNUM", "MFGDATE", "CALDATE", "DEVNAME", "COMMENT", "TAMPENA", "XMLFAULTISINTRUSION", "XMLREPORTINTER", "RT", "HOLDOFF"}

    ''' <summary>
    ''' Written to the unit only in eCOM_Mode.Mfg.
    ''' </summary>
    Private Shared ReadOnly MfgTags() As String = {"MODEL", "SERNUM", "MFGDATE", "CALDATE"}

    ''' <summary>
    ''' The stand-in's default values for a fence, a buried and a network hyperzone. Times are in
    ''' tenths of a second, frequencies in Hz.
    ''' </summary>
    Private Shared ReadOnly Defaults As New Dictionary(Of String, Integer()) From {
        {"G", {20, 30, 20}}, {"SENS", {20, 40, 20}}, {"SMOOTH%", {50, 50, 50}}, {"WREJECT", {50, 50, 50}},
        {"L1", {10, 8, 12}}, {"LF1", {200, 10, 100}}, {"HF1", {600, 300, 600}}, {"D1", {25, 20, 25}},
        {"T1", {5, 5, 5}}, {"C1", {3, 2, 3}}, {"W1", {200, 300, 200}}, {"M1", {20, 20, 20}},
        {"L2", {20, 15, 20}}, {"LF2", {10, 10, 10}}, {"HF2", {200, 150, 200}}, {"D2", {10, 15, 10}},
        {"T2", {5, 5, 5}}, {"C2", {1, 1, 1}}, {"W2", {100, 100, 100}}, {"M2", {20, 20, 20}},
        {"XMLREPORTINTER", {10, 10, 10}}, {"RT", {15, 15, 15}}, {"HOLDOFF", {0, 0, 0}}}

    Private oSerial As Sax.CSerialClass
    Private ReadOnly headerValues As New Dictionary(Of String, String)
    Private ReadOnly zoneValues As New Dictionary(Of Integer, Dictionary(Of String, String))
    Private hyperZoneList As New List(Of Integer)
    Private ReadOnly zoneLists As New Dictionary(Of Integer, Integer())
    Private cpn As String = ""
    Private zoneCount As Integer

    Public Property HyperZone As Integer = 1
    Public Property COM_Mode As eCOM_Mode

    Public Sub Init(ByVal pSerial As Sax.CSerialClass)
        oSerial = pSerial
    End Sub

    ''' <summary>
    ''' A header value, or one of the current hyperzone. Values are kept as the unit's text;
    ''' True and False become 1 and 0. A value never read is Nothing.
    ''' </summary>
    Public Property Value(ByVal ID As String) As Object
        Get
            Dim text As String = Nothing
            Store(ID).TryGetValue(ID, text)
            Return text
        End Get
        Set(ByVal value As Object)
            If TypeOf value Is Boolean Then value = If(CBool(value), "1", "0")
            Store(ID)(ID) = CStr(value)
        End Set
    End Property

    Public Property HyperZones As Integer()
        Get
            Return hyperZoneList.ToArray()
        End Get
        Set(ByVal value As Integer())
            hyperZoneList = New List(Of Integer)(value)
        End Set
    End Property

    Public Property Zones(ByVal hz As Integer) As Integer()
        Get
            Dim list As Integer() = Nothing
            If zoneLists.TryGetValue(hz, list) Then Return list
            Return New Integer() {}
        End Get
        Set(ByVal value As Integer())
            zoneLists(hz) = value
        End Set
    End Property

    Public ReadOnly Property NumZones As Integer
        Get
            Return zoneCount
        End Get
    End Property

    Public ReadOnly Property NumHyperZones As Integer
        Get
            Return hyperZoneList.Count
        End Get
    End Property

    Public ReadOnly Property Default_Fence(ByVal ID As String) As Object
        Get
            Return DefaultOf(ID, eHyperzoneUsage.Fence)
        End Get
    End Property

    Public ReadOnly Property Default_Buried(ByVal ID As String) As Object
        Get
            Return DefaultOf(ID, eHyperzoneUsage.Buried)
        End Get
    End Property

    Public ReadOnly Property Default_Network(ByVal ID As String) As Object
        Get
            Return DefaultOf(ID, eHyperzoneUsage.Network)
        End Get
    End Property

    ''' <summary>
    ''' Moves the zone to the hyperzone here and on the unit.
    ''' </summary>
    Public Sub HyperZoneAssign(ByVal HyperZoneNum As Short, ByVal ZoneNum As Short)
        For Each hz As Integer In zoneLists.Keys.ToList()
            zoneLists(hz) = zoneLists(hz).Where(Function(z) z <> ZoneNum).ToArray()
        Next
        zoneLists(HyperZoneNum) = Zones(HyperZoneNum).Concat({CInt(ZoneNum)}).OrderBy(Function(z) z).ToArray()
        If Not hyperZoneList.Contains(HyperZoneNum) Then hyperZoneList.Add(HyperZoneNum)
        hyperZoneList.RemoveAll(Function(hz) Zones(hz).Length = 0)
        hyperZoneList.Sort()
        oSerial.Write("HZONEMAP=" & MapText())
    End Sub

    Public Sub ReadAPU(ByVal ReadType As eAPUInfo)
        If (ReadType And HEADER) <> 0 Then
            For Each tag As String In HeaderTags
                If tag = "VER" Then
                    ' "FD525 v2.13.41, 25 Zones, ..." gives 2.13.41.
                    headerValues(tag) = Query("?VERSION", " v").Split(","c)(0).Trim()
                Else
                    headerValues(tag) = Query("?" & tag, tag & "=")
                End If
            Next
        End If
        If (ReadType And MAP) <> 0 Then
            cpn = Query("?CPN", "CPN=")
            SetMap(Query("?HZONEMAP", "HZONEMAP="))
        End If
        If (ReadType And ZONE) <> 0 Then
            Dim items() As String = Query("?HZPARAM " & HyperZone, "HZPARAM=").Split(","c)
            For Each item As String In items.Skip(1)
                If item.Contains("=") Then Keep(HyperZone, item.Substring(0, item.IndexOf("="c)).Trim(), item.Substring(item.IndexOf("="c) + 1).Trim())
            Next
        End If
    End Sub

    Public Sub WriteAPU(ByVal WriteType As eAPUInfo)
        If (WriteType And HEADER) <> 0 Then
            For Each tag As String In HeaderTags
                If tag <> "VER" AndAlso headerValues.ContainsKey(tag) AndAlso (COM_Mode = eCOM_Mode.Mfg OrElse Not MfgTags.Contains(tag)) Then
                    oSerial.Write(tag & "=" & headerValues(tag))
                End If
            Next
        End If
        If (WriteType And CPNS) <> 0 Then oSerial.Write("CPN=" & cpn)
        If (WriteType And MAP) <> 0 Then oSerial.Write("HZONEMAP=" & MapText())
        If (WriteType And ZONE) <> 0 Then
            oSerial.Write("HZPARAM=" & HyperZone & String.Concat(ZonePairs(HyperZone).Select(Function(p) "," & p.Key & "=" & p.Value)))
        End If
    End Sub

    ''' <summary>
    ''' Reads the header, card positions and hyperzone map of a .prm file; with get_all not 0 also
    ''' the parameters of every hyperzone in it.
    ''' </summary>
    Public Sub ReadFile(ByVal Filename As String, ByRef CurrentZone As Integer, ByVal get_all As Integer)
        Dim ini = ReadIni(Filename)
        Dim section As Dictionary(Of String, String) = ini("Header")
        For Each tag As String In HeaderTags
            If section.ContainsKey(tag) Then headerValues(tag) = section(tag)
        Next
        If section.ContainsKey("CPN") Then cpn = section("CPN")
        SetMap(section("HZONEMAP"))
        If get_all <> 0 Then
            For Each hz As Integer In hyperZoneList
                ReadZoneSection(ini, hz)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads the current hyperzone's parameters from a .prm file.
    ''' </summary>
    Public Sub ReadFileZone(ByVal Filename As String)
        ReadZoneSection(ReadIni(Filename), HyperZone)
    End Sub

    ''' <summary>
    ''' Writes the header, card positions and hyperzone map, and the current hyperzone's
    ''' parameters, to a .prm file. ZONES comes first, as SpiderView looks for the first line
    ''' with "ZONES=".
    ''' </summary>
    Public Sub WriteFile(ByVal Filename As String)
        Dim values As New List(Of KeyValuePair(Of String, String)) From {
            New KeyValuePair(Of String, String)("ZONES", CStr(zoneCount)),
            New KeyValuePair(Of String, String)("CPN", cpn),
            New KeyValuePair(Of String, String)("HZONEMAP", MapText())}
        values.AddRange(headerValues)
        WriteIni(Filename, "Header", values)
        WriteIni(Filename, "HZONE " & HyperZone, ZonePairs(HyperZone))
    End Sub

    ''' <summary>
    ''' Reads a recording's [Parameters] section: its hyperzone becomes the current one.
    ''' </summary>
    Public Sub ReadBinFile(ByVal Filename As String)
        Dim section As Dictionary(Of String, String) = ReadIni(Filename)("Parameters")
        HyperZone = CInt(section("HYPERZONE"))
        For Each pair As KeyValuePair(Of String, String) In section
            If pair.Key <> "HYPERZONE" Then Keep(HyperZone, pair.Key, pair.Value)
        Next
    End Sub

    ''' <summary>
    ''' Adds the header and the current hyperzone's parameters to a recording.
    ''' </summary>
    Public Sub WriteBinFile(ByVal Filename As String)
        Dim values As New List(Of KeyValuePair(Of String, String)) From {New KeyValuePair(Of String, String)("HYPERZONE", CStr(HyperZone))}
        values.AddRange(headerValues)
        values.AddRange(ZonePairs(HyperZone))
        WriteIni(Filename, "Parameters", values)
    End Sub

    ''' <summary>
    ''' Gives the current hyperzone the defaults of its usage and writes them to the unit.
    ''' </summary>
    Public Sub SetDefaults(ByVal usage As eHyperzoneUsage)
        For Each pair As KeyValuePair(Of String, Integer()) In Defaults
            Value(pair.Key) = pair.Value(usage)
        Next
        Value("BURIED") = (usage = eHyperzoneUsage.Buried)
        WriteAPU(eAPUInfo.PARAMETERS)
    End Sub

    Private Shared Function DefaultOf(ByVal ID As String, ByVal usage As eHyperzoneUsage) As Object
        Dim row As Integer() = Nothing
        If Defaults.TryGetValue(ID, row) Then Return row(usage)
        Return Nothing
    End Function

    Private Function Store(ByVal ID As String) As Dictionary(Of String, String)
        If HeaderTags.Contains(ID) Then Return headerValues
        If Not zoneValues.ContainsKey(HyperZone) Then zoneValues(HyperZone) = New Dictionary(Of String, String)
        Return zoneValues(HyperZone)
    End Function

    Private Sub Keep(ByVal hz As Integer, ByVal ID As String, ByVal text As String)
        If HeaderTags.Contains(ID) Then
            headerValues(ID) = text
        Else
            If Not zoneValues.ContainsKey(hz) Then zoneValues(hz) = New Dictionary(Of String, String)
            zoneValues(hz)(ID) = text
        End If
    End Sub

    Private Function ZonePairs(ByVal hz As Integer) As IEnumerable(Of KeyValuePair(Of String, String))
        If Not zoneValues.ContainsKey(hz) Then Return New KeyValuePair(Of String, String)() {}
        Return zoneValues(hz)
    End Function

    Private Sub ReadZoneSection(ByVal ini As Dictionary(Of String, Dictionary(Of String, String)), ByVal hz As Integer)
        Dim section As Dictionary(Of String, String) = Nothing
        If Not ini.TryGetValue("HZONE " & hz, section) Then Return
        For Each pair As KeyValuePair(Of String, String) In section
            Keep(hz, pair.Key, pair.Value)
        Next
    End Sub

    ''' <summary>
    ''' Sends a query and gives the text after the lookup up to the prompt; a unit that doesn't
    ''' answer raises an error.
    ''' </summary>
    Private Function Query(ByVal command As String, ByVal lookup As String) As String
        Dim reply As Object = Nothing
        oSerial.QueryText(command, lookup, reply)
        Dim text As String = Encoding.ASCII.GetString(CType(reply, Byte()))
        If Not text.Contains(vbCrLf & ">") Then Throw New IOException("The unit does not answer " & command & ".")
        Return text.Substring(0, text.IndexOf(vbCrLf & ">")).Trim()
    End Function

    ''' <summary>
    ''' The unit's map holds each zone's hyperzone, zone 1 first; 0 is no hyperzone.
    ''' </summary>
    Private Sub SetMap(ByVal text As String)
        Dim map() As Integer = text.Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) CInt(s.Trim())).ToArray()
        zoneCount = map.Length
        hyperZoneList = map.Where(Function(hz) hz > 0).Distinct().OrderBy(Function(hz) hz).ToList()
        zoneLists.Clear()
        For Each hz As Integer In hyperZoneList
            Dim h As Integer = hz
            zoneLists(hz) = Enumerable.Range(1, map.Length).Where(Function(z) map(z - 1) = h).ToArray()
        Next
    End Sub

    Private Function MapText() As String
        Dim map(zoneCount - 1) As Integer
        For Each hz As Integer In hyperZoneList
            For Each z As Integer In Zones(hz)
                If z >= 1 AndAlso z <= zoneCount Then map(z - 1) = hz
            Next
        Next
        Return String.Join(",", map)
    End Function

End Class

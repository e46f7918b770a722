Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports SpiderConfig
Imports StandIn.TestSupport

''' <summary>
''' The tests that start the device stand-in run one after another.
''' </summary>
<CollectionDefinition("stand-in")>
Public Class StandInCollection
End Class

''' <summary>
''' SpiderView as its users start it, against the device stand-in: the main form shown, its start-up
''' timer opening the connect dialog, which connects to the one unit it finds. Dialogs that come up
''' are answered as the test asks: a message box by Answers (else closed), a file dialog with
''' FileName, and the buttons queued in Presses, in turn.
''' </summary>
Friend NotInheritable Class ViewRun
    Implements IDisposable

    Public ReadOnly Unit As StandInUnit
    Public ReadOnly Form As Form1
    ''' <summary>Each message box, as "caption: text".</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button pressed in a message box, by its caption.</summary>
    Public ReadOnly Answers As New Dictionary(Of String, String)
    ''' <summary>Buttons to press, {window title, button text}, each once it shows enabled.</summary>
    Public ReadOnly Presses As New Queue(Of String())
    ''' <summary>The file the next file dialog chooses.</summary>
    Public FileName As String
    ''' <summary>The user's data folder, emptied at the start and at the end.</summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "SpiderView.Tests")

    Private ReadOnly responder As New Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly answered As New HashSet(Of Form)

    Public Sub New(ByVal ParamArray options() As String)
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        Unit = StandInUnit.Start(options)
        Try
            ' A new start of the program: its module's connect dialog and state are new.
            COM_ConfigScreen = New ConfigScreen
            CommOpen = False
            StartValid = False
            EventCollReplay = New Collection : EventCollModelAPU = New Collection : EventCollModelModel = New Collection
            AddHandler responder.Tick, AddressOf Respond
            responder.Start()
            Form = New Form1
            Form.Show()
            WaitFor(Function() COM_ConfigScreen.DialogResult <> DialogResult.None AndAlso Not COM_ConfigScreen.Visible)
            DataDirectory = Folder
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    Public Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(90)
        Do Until done()
            If Date.Now > deadline Then Throw New TimeoutException("Messages: " & String.Join(" / ", Messages))
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' What the unit answers to a query, through the program's own port.
    ''' </summary>
    Public Function Query(ByVal command As String, ByVal lookup As String) As String
        Dim reply As Object = Nothing
        oSerial.QueryText(command, lookup, reply)
        Dim text As String = System.Text.Encoding.ASCII.GetString(CType(reply, Byte()))
        Return text.Substring(0, Math.Max(0, text.IndexOf(vbCrLf & ">"))).Trim()
    End Function

    Private Sub Respond(ByVal sender As Object, ByVal e As EventArgs)
        For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not window.Visible OrElse answered.Contains(window) Then Continue For
            Select Case window.GetType().Name
                Case "MessageBoxForm"
                    answered.Add(window)
                    Dim text As FieldInfo = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    Messages.Add(window.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(window))))
                    If Answers.ContainsKey(window.Text) Then
                        Press(window, Answers(window.Text))
                    Else
                        window.Close()
                    End If
                Case "DialogForm"
                    ' The file name box is the one that can be typed in.
                    answered.Add(window)
                    window.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                    Press(window, "Open", "Save")
                Case Else
                    If Presses.Count > 0 AndAlso window.Text.Trim() = Presses.Peek()(0) AndAlso
                            window.Controls.OfType(Of Button)().Any(Function(b) b.Text = Presses.Peek()(1) AndAlso b.Enabled) Then
                        Press(window, Presses.Dequeue()(1))
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Clicks once this tick is over: a timer doesn't tick while its handler runs, and the click
    ''' may open another dialog.
    ''' </summary>
    Private Shared Sub Press(ByVal window As Form, ByVal ParamArray texts() As String)
        Dim button As Button = window.Controls.OfType(Of Button)().First(Function(b) texts.Contains(b.Text.Replace("&", "")) AndAlso b.Enabled)
        window.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then
            ' Form1 leaves its timers to the end of the process, which a test run outlives.
            Form.TMR_WriteNotify.Enabled = False
            Form.Close()
            Form.Dispose()
        End If
        responder.Dispose()
        COM_ConfigScreen.Dispose()
        Unit.Dispose()
        ' Emptied, not removed: the program and Mono's file dialog open the folder they used last
        ' again, and the dialog hangs on one that is gone.
        Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
    End Sub

End Class

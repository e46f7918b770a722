''' <summary>
''' The main window's layout in Mono's font, at the start size.
''' </summary>
<Collection("stand-in")>
Public Class LayoutTests

    ''' <summary>
    ''' Each tab page shows every control inside it, and the short buttons have room for their text:
    ''' Mono draws a button's text 4 px inside each edge, and no line that does not fit whole.
    ''' </summary>
    <Fact>
    Public Sub EachTabPageHoldsItsControlsAndTheButtonsShowTheirText()
        Using run As New ViewRun()
            Dim form As Form1 = run.Form
            For Each page As TabPage In form.TabControlParameters.TabPages
                form.TabControlParameters.SelectedTab = page
                Application.DoEvents()
                For Each c As Control In page.Controls
                    If c.Visible Then Assert.True(page.ClientRectangle.Contains(c.Bounds), page.Text & ": " & c.Name & " " & c.Bounds.ToString())
                Next
            Next
            For Each b As Button In {form.ButtonReplayOpen, form.ButtonModelOpen, form.ButtonCableUpdate, form.ButtonCableClear,
                                     form.ButtonCableSave, form.ButtonCableOpen, form.ButtonWriteRefLvl, form.btnEqualRead, form.btnEqualApply}
                Assert.True(b.Height - 8 >= TextRenderer.MeasureText(b.Text, form.Font).Height, b.Name & " " & b.Size.ToString())
            Next
        End Using
    End Sub

End Class

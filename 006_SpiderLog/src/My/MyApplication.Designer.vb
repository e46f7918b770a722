Namespace My

    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = False
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SpiderLog.Form1
            ' Mono scales the form's AutoScaleBaseSize layout twice inside the tab pages, which
            ' pushes the Events/Alarms/Faults boxes out of the window.
            Me.MainForm.AutoScaleMode = Global.System.Windows.Forms.AutoScaleMode.None
        End Sub

    End Class

End Namespace

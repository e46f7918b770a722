''' <summary>
''' An empty form class with no members or behavior.
''' </summary>
Public Class frmHelpDummy

End Class

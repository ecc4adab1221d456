Namespace Examtestengine
''' <summary>
''' About box; only mnuabout_Click opens it, and no control raises that handler.
''' </summary>
Public Class frmabout
    Inherits Form
End Class

''' <summary>
''' Flow chart ("f") or disclaimer ("d"); only handlers that no control raises open it.
''' </summary>
Public Class Frmflowchartanddisclaimer
    Inherits Form

    Public Sub New(ByVal strpage As String)
    End Sub
End Class

''' <summary>
''' FTP login of an online exam; nothing in this version starts one.
''' </summary>
Public Class frmftplogin
    Inherits Form
End Class
End Namespace

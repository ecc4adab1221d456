Namespace Examtestengine
Public Class frmexam
End Class
End Namespace

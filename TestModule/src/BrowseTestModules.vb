''' <summary>
''' Test module library screen. Only BrowseTestModulesToolStripMenuItem_Click opens it, and no control raises that handler.
''' </summary>
''' <remarks></remarks>
Public Class BrowseTestModules
    Inherits System.Windows.Forms.Form
End Class

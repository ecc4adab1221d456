''' <summary>
''' Lesson download screen. Only AddLessonUrlToolStripMenuItem_Click opens it, and no control raises that handler.
''' </summary>
''' <remarks></remarks>
Public Class frmDownloadLesson
    Inherits System.Windows.Forms.Form
End Class

' Stand-in for the cursor library (gCursorLib), which draws text and images into the mouse cursor.
' It keeps the settings the exam screen gives it and leaves the cursor as it is.
Namespace Global.gCursorLib

    Public Class TextShadower
        Public Property Alignment As System.Drawing.ContentAlignment
        Public Property Blur As Single
        Public Property Font As System.Drawing.Font
        Public Property Offset As System.Drawing.PointF
        Public Property Padding As System.Windows.Forms.Padding
        Public Property ShadowColor As System.Drawing.Color
        Public Property ShadowTransp As Integer
        Public Property Text As String
        Public Property TextColor As System.Drawing.Color
    End Class

    Public Class gCursor
        Inherits System.ComponentModel.Component

        Public Enum eEffect
            Normal
        End Enum
        Public Enum eScrolling
            Normal
        End Enum
        Public Enum eTextAutoFit
            TextLarger
        End Enum
        Public Enum eTextFade
            Normal
        End Enum
        Public Enum eType
            Normal
        End Enum

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property gBlackBitBack As Boolean
        Public Property gBoxShadow As Boolean
        Public Property gCursorImage As System.Drawing.Bitmap
        Public Property gEffect As eEffect
        Public Property gFont As System.Drawing.Font
        Public Property gHotSpot As System.Drawing.ContentAlignment
        Public Property gIBTransp As Integer
        Public Property gImage As System.Drawing.Image
        Public Property gImageBorderColor As System.Drawing.Color
        Public Property gImageBox As System.Drawing.Size
        Public Property gImageBoxColor As System.Drawing.Color
        Public Property gITransp As Integer
        Public Property gScrolling As eScrolling
        Public Property gShowImageBox As Boolean
        Public Property gShowTextBox As Boolean
        Public Property gTBTransp As Integer
        Public Property gText As String
        Public Property gTextAlignment As System.Drawing.ContentAlignment
        Public Property gTextAutoFit As eTextAutoFit
        Public Property gTextBorderColor As System.Drawing.Color
        Public Property gTextBox As System.Drawing.Size
        Public Property gTextBoxColor As System.Drawing.Color
        Public Property gTextColor As System.Drawing.Color
        Public Property gTextFade As eTextFade
        Public Property gTextMultiline As Boolean
        Public Property gTextShadow As Boolean
        Public Property gTextShadowColor As System.Drawing.Color
        Public Property gTextShadower As TextShadower
        Public Property gTTransp As Integer
        Public Property gType As eType
    End Class

End Namespace

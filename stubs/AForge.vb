' Stand-in for the webcam library (AForge.Video.DirectShow). There is no camera here: the list of
' video input devices is empty, and a capture device delivers no frames.
Namespace Global.AForge.Video

    Public Class NewFrameEventArgs
        Inherits EventArgs
        Public Property Frame As System.Drawing.Bitmap
    End Class

    Namespace DirectShow

        Public Enum FilterCategory
            VideoInputDevice
        End Enum

        Public Class FilterInfo
            Public Property Name As String
            Public Property MonikerString As String
        End Class

        Public Class FilterInfoCollection
            Inherits List(Of FilterInfo)

            Public Sub New(ByVal category As FilterCategory)
            End Sub
        End Class

        Public Class VideoCaptureDevice
            Public Event NewFrame As EventHandler(Of NewFrameEventArgs)
            Public Property IsRunning As Boolean

            Public Sub New(ByVal monikerString As String)
            End Sub

            Public Sub Start()
                IsRunning = True
            End Sub

            Public Sub SignalToStop()
                IsRunning = False
            End Sub

            Public Sub [Stop]()
                IsRunning = False
            End Sub
        End Class

    End Namespace

End Namespace

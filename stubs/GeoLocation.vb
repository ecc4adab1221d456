' Stand-in for the location device (System.Device.Location). This machine has none: the watcher
' starts without a fix and its position stays unknown.
Namespace Global.System.Device.Location

    Public Class GeoCoordinate
        Public Property Latitude As Double = Double.NaN
        Public Property Longitude As Double = Double.NaN

        Public ReadOnly Property IsUnknown As Boolean
            Get
                Return Double.IsNaN(Latitude)
            End Get
        End Property
    End Class

    Public Class GeoPosition
        Public Property Location As New GeoCoordinate
    End Class

    Public Class GeoCoordinateWatcher
        Public Property Position As New GeoPosition

        Public Function TryStart(ByVal suppressPermissionPrompt As Boolean, ByVal timeout As TimeSpan) As Boolean
            Return False
        End Function

        Public Sub [Stop]()
        End Sub
    End Class

End Namespace

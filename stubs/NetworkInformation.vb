' Stand-in for NetworkInterface.GetIsNetworkAvailable, which Mono always answers True. It asks the
' kernel's routing table of this network namespace: the network is available when a route leads out.
Namespace Global.System.Net.NetworkInformation

    Public Class NetworkInterface

        Public Shared Function GetIsNetworkAvailable() As Boolean
            Return IO.File.ReadAllLines("/proc/net/route").Length > 1
        End Function

    End Class

End Namespace

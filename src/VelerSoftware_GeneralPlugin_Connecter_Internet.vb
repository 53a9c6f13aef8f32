Imports System.Net.NetworkInformation

Public Class VelerSoftware_GeneralPlugin_Connecter_Internet

    ' True when a network interface other than loopback is up.
    Public Shared Function IsConnected() As Boolean
        For Each CurrentInterface As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            ' Only type and status are read and nothing is sent; the first non-loopback interface
            ' that is up ends the search.
            If CurrentInterface.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso CurrentInterface.OperationalStatus = OperationalStatus.Up Then
                Return True
            End If
        Next
        ' Also reached when there are no interfaces.
        Return False
    End Function
End Class

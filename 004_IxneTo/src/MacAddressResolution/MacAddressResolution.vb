' Finds the IPv4 address on the configured subnet whose hardware address matches a given MAC. It
' pings hosts .2 to .50 in turn and asks ARP for the MAC of each one that answers.
Option Compare Text

Imports System.Net
Namespace MacAddressResolution
Module MacAddressResolution

    Declare Function SendARP Lib "iphlpapi.dll" (ByVal DestIP As Int32, ByVal SrcIP As Int32, ByVal pMacAddr() As Byte, ByRef PhyAddrLen As Int32) As Int32


    Public Function returnIP(_macAddress As String) As String
        Dim nc As New Devices.Network
        ' Hosts are probed one at a time with a 500 ms timeout, and exceptions are swallowed so
        ' the scan moves on.
        For i As Integer = 2 To 50
            Try


                Dim ipad As String = _subnetSetting & "." & i
                Dim bb = nc.Ping(ipad, 500)
                If bb Then
                    Dim cdr = GetMac(ipad)
                    ' Both sides are normalised, so 00-1a-2b-3c-4d-5e and 001A2B3C4D5E compare
                    ' equal.
                    If cdr.Replace("-", "").Replace(":", "").ToUpper = _macAddress.Replace("-", "").Replace(":", "").ToUpper Then
                        Return ipad
                    End If
                End If

            Catch ex As Exception

            End Try
        Next
        Return String.Empty


    End Function
    Private Function GetMac(ipAddr As String) As String
        Dim MacAddr As String = String.Empty
        Try
            Dim ipAddress_ As IPAddress = IPAddress.Parse(ipAddr)
            Dim ipAddressBytes As Byte() = ipAddress_.GetAddressBytes()
            ' The address bytes keep their network order in memory, which is the layout the native
            ' call reads.
            Dim destIpAddress_ As Int32 = BitConverter.ToInt32(ipAddressBytes, 0)
            Dim macBytes = New Byte(5) {}
            Dim length_ = macBytes.Length
            SendARP(destIpAddress_, 0, macBytes, length_)
            ' The six buffer bytes are formatted as hyphenated hex pairs, such as
            ' 00-1A-2B-3C-4D-5E.
            MacAddr = BitConverter.ToString(macBytes, 0, macBytes.Length)
        Catch ex As Exception

        End Try
        Return MacAddr
    End Function
End Module
End Namespace

' Stand-in for Windows WMI (GetObject("winmgmts:")), for running the Lorlevo client on this
' machine (Mono on Linux), where GetObject("winmgmts:") fails with error 429.
' src/Lorlevo.vbproj compiles this file only when not built on Windows. This module is in the
' root namespace Lorlevo, so the unqualified GetObject call in Utils.wmiNetAdapterInfo finds it
' before Microsoft.VisualBasic.Interaction.GetObject.
' InstancesOf("Win32_NetworkAdapter") lists this machine's network interfaces; each item's
' ServiceName is the interface name, so a TAP device named tap0901 reads "tap0901".
' The members are Public because the program calls them late-bound.

Imports System.Collections.Generic
Imports System.Net.NetworkInformation

Public Module WmiStandIn

    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If PathName IsNot Nothing AndAlso PathName.Trim().StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then
            Return New WmiServicesStandIn()
        End If
        Return Microsoft.VisualBasic.Interaction.GetObject(PathName, [Class])
    End Function

End Module

Public Class WmiServicesStandIn

    Public Function InstancesOf(ByVal className As String) As Object
        If Not String.Equals(className, "Win32_NetworkAdapter", StringComparison.OrdinalIgnoreCase) Then
            Throw New NotSupportedException("The WMI stand-in knows only Win32_NetworkAdapter, not " & className & ".")
        End If
        Dim adapters As New List(Of WmiNetworkAdapterStandIn)
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            adapters.Add(New WmiNetworkAdapterStandIn(nic.Name))
        Next
        Return adapters
    End Function

End Class

Public Class WmiNetworkAdapterStandIn

    Private ReadOnly _name As String

    Public Sub New(ByVal name As String)
        _name = name
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property

    Public ReadOnly Property ServiceName As String
        Get
            Return _name
        End Get
    End Property

End Class

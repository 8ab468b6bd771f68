' Plain stand-in for the WMI classes of System.Management, a Windows service that Mono does not
' implement. It answers only Win32_OperatingSystem, with one instance whose Caption and Version
' come from this machine.

Public Class ManagementClass

    Private ReadOnly gClassName As String

    Public Sub New(className As String)
        gClassName = className
    End Sub

    Public Function GetInstances() As ManagementObjectCollection
        Dim instances As New ManagementObjectCollection
        If gClassName = "Win32_OperatingSystem" Then
            Dim os As New ManagementObject
            os.Properties("Caption") = Environment.OSVersion.VersionString
            os.Properties("Version") = Environment.OSVersion.Version.ToString()
            instances.Add(os)
        End If
        Return instances
    End Function

End Class

Public Class ManagementObjectCollection
    Inherits List(Of ManagementObject)
End Class

Public Class ManagementObject

    Friend ReadOnly Properties As New Dictionary(Of String, Object)

    Public ReadOnly Property Item(propertyName As String) As Object
        Get
            Return Properties(propertyName)
        End Get
    End Property

End Class

' Stand-in for System.Management (WMI, a Windows service). It answers only
' "select * from Win32_OperatingSystem", with one object whose SerialNumber is this machine's id
' (/etc/machine-id). It makes no key valid.
Imports System.Collections.Generic
Imports System.IO

Namespace System.Management

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly sQuery As String

        Public Sub New(ByVal queryString As String)
            sQuery = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim oResult As New ManagementObjectCollection
            If sQuery.Trim().ToLowerInvariant().EndsWith("from win32_operatingsystem") Then
                Dim oSystem As New ManagementObject
                oSystem.Properties("SerialNumber") = File.ReadAllText("/etc/machine-id").Trim()
                oResult.Objects.Add(oSystem)
            End If
            Return oResult
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Friend ReadOnly Objects As New List(Of ManagementObject)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Objects.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Implements IDisposable

        Friend ReadOnly Properties As New Dictionary(Of String, Object)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                ' An unknown property name throws KeyNotFoundException in this stub, where
                ' System.Management throws ManagementException.
                Return Properties(propertyName)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace

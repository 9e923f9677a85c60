' Stand-in for WMI (System.Management), which is the Windows host's service and throws under Mono.
' It serves only what the program calls: the Win32_OperatingSystem class and its InstallDate,
' read from this machine as the creation time of the root folder, in WMI's
' yyyyMMddHHmmss.ffffff+UUU form (UUU: minutes from UTC).
Imports System.Collections.Generic

Namespace System.Management

    Public Class ManagementClass
        Implements IDisposable

        Private ReadOnly path As String

        Public Sub New(ByVal path As String)
            Me.path = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim items As New List(Of ManagementObject)
            If path = "Win32_OperatingSystem" Then
                Dim props As New Dictionary(Of String, Object)
                props("InstallDate") = ToDmtf(Global.System.IO.Directory.GetCreationTime(Global.System.IO.Path.GetPathRoot(AppDomain.CurrentDomain.BaseDirectory)))
                items.Add(New ManagementObject(props))
            End If
            Return New ManagementObjectCollection(items)
        End Function

        Private Shared Function ToDmtf(ByVal t As DateTime) As String
            Dim offset As Integer = CInt(TimeZoneInfo.Local.GetUtcOffset(t).TotalMinutes)
            Return t.ToString("yyyyMMddHHmmss.ffffff", Globalization.CultureInfo.InvariantCulture) &
                If(offset < 0, "-", "+") & Math.Abs(offset).ToString("000")
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable(Of ManagementObject), IDisposable

        Private ReadOnly items As List(Of ManagementObject)

        Friend Sub New(ByVal items As List(Of ManagementObject))
            Me.items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ManagementObject) Implements IEnumerable(Of ManagementObject).GetEnumerator
            Return items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly props As Dictionary(Of String, Object)

        Friend Sub New(ByVal props As Dictionary(Of String, Object))
            Me.props = props
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                ' A property name that is not in the dictionary throws KeyNotFoundException here,
                ' while the System.Management indexer reports a missing property with a
                ' ManagementException.
                Return props(propertyName)
            End Get
        End Property
    End Class

End Namespace

' Stand-in for WMI's ManagementObject (System.Management), with only the members that
' DiskIo.GetPhysicalDiskHandle calls. The removable disks are the image files <letter>.img in the
' folder that LANLALIO_DISKS names (see stubs/win32.c): Win32_LogicalDisk="E:" is related to one
' Win32_DiskPartition when E.img is there, and that partition to one Win32_DiskDrive whose Name is
' \\.\PHYSICALDRIVEn, n being the drive letter's number (A = 0), which win32.c opens as E.img.
Imports System.IO

Namespace System.Management

    Public Class ManagementObject
        Private ReadOnly Key As String
        Private ReadOnly Values As New Dictionary(Of String, PropertyData)(StringComparer.OrdinalIgnoreCase)

        Public Sub New(ByVal path As String)
            Me.Key = path
        End Sub

        Public Function GetRelated(ByVal relatedClass As String) As ManagementObject()
            ' The drive letter is the first character inside the key's quotes, e.g. "E:" or "E".
            Dim letter As Char = Char.ToUpper(Key.Split(""""c)(1)(0))
            Dim folder As String = Environment.GetEnvironmentVariable("LANLALIO_DISKS")
            If folder Is Nothing OrElse Not File.Exists(Path.Combine(folder, letter & ".img")) Then
                Return New ManagementObject() {}
            End If

            If String.Equals(relatedClass, "Win32_DiskPartition", StringComparison.OrdinalIgnoreCase) Then
                Return New ManagementObject() {New ManagementObject("Win32_DiskPartition=""" & letter & """")}
            End If
            If String.Equals(relatedClass, "Win32_DiskDrive", StringComparison.OrdinalIgnoreCase) Then
                Dim drive As New ManagementObject("Win32_DiskDrive=""" & letter & """")
                drive.Values("Name") = New PropertyData With {
                    .Value = "\\.\PHYSICALDRIVE" & (Asc(letter) - Asc("A"c)).ToString()}
                Return New ManagementObject() {drive}
            End If
            Return New ManagementObject() {}
        End Function

        Public ReadOnly Property Properties(ByVal name As String) As PropertyData
            Get
                Return Values(name)
            End Get
        End Property
    End Class

    Public Class PropertyData
        Public Property Value As Object
    End Class

End Namespace

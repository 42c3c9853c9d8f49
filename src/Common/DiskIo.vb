Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports System
Imports System.IO
Imports System.Threading
Imports System.Runtime
Imports System.Management

Namespace Common
''' <summary>
''' All disk functions share the single DiskHandle below, so only one drive can be open at a time.
''' </summary>
Module DiskIo

    Public Const DEVERR_SUCCESS As Integer = 0
    Public Const DEVERR_VOLUMEHANDLE As Integer = -1
    Public Const DEVERR_VOLUMELOCK As Integer = -2
    Public Const DEVERR_VOLUMEUNLOCK As Integer = -3
    Public Const DEVERR_PHYSICALNAME As Integer = -4
    Public Const DEVERR_PHYSICALHANDLE As Integer = -5
    Public Const DEVERR_STATE As Integer = -6
    Public Const DEVERR_SIZE As Integer = -7
    Public Const DEVERR_SEEK As Integer = -8
    Public Const DEVERR_ACCESS As Integer = -9
    Public Const DEVERR_DATA As Integer = -10
    Public Const DEVERR_CANCEL As Integer = -11
    Public Const DEVERR_NODISK As Integer = -12



    ''' <summary>
    ''' Access marks an open session. Volume and PhyDrv keep the handles that DiskOpen got, or the
    ''' failure values those helpers return.
    ''' </summary>
    Private Structure HDISK
        Dim Access As Boolean
        Dim Volume As IntPtr
        Dim PhyDrv As IntPtr
    End Structure

    Private DiskHandle As HDISK

    ''' <summary>
    ''' Returns root names such as "E:\" for removable drives only. The list is empty when none are
    ''' present.
    ''' </summary>
    Public Function MakeDiskList() As ArrayList
        Dim DiskList As New ArrayList
        Dim Drives() As DriveInfo = DriveInfo.GetDrives()
        Dim v As DriveInfo
        For Each v In Drives
            If v.DriveType = DriveType.Removable Then
                DiskList.Add(v.Name)
            End If
        Next

        Return DiskList

    End Function

    ''' <summary>
    ''' Format the disk.
    ''' </summary>
    ''' <param name="Drive">Drive string the user that wants to format.</param>
    ''' <returns>0 = success,-11 = cancel,-9 = format error </returns>
    ''' <remarks>
    '''- </remarks>
    Public Function DiskFormat(ByVal Handle As IntPtr, ByVal Drive As String) As Integer
        Dim ret As Integer
        Dim driveNum As Integer = 3
        Dim driveLetter As Char
        Dim formatOptions As Integer = 0

        ' Checked first because Chars(0) throws on an empty string.
        If Drive = String.Empty Then
            Return DEVERR_NODISK
        End If

        driveLetter = Char.ToUpper(Drive.Chars(0))
        ' Letter to zero-based drive number, e.g. "e:\" gives "E", so 69 - 65 = 4.
        driveNum = Asc(driveLetter) - 65

        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            formatOptions = 0
        Else
            formatOptions = 1
        End If

        ret = Win32api.SHFormatDrive(Handle, driveNum, Win32api.SHFMT_ID_DEFAULT, _
                                     formatOptions)
        ' SHFormatDrive returns SHFMT_CANCEL when the user cancels the dialog. Other negative
        ' values mean the drive was not formatted.
        If ret = Win32api.SHFMT_CANCEL Then
            Return DEVERR_CANCEL
        ElseIf ret < 0 Then
            Return DEVERR_ACCESS
        Else
            Return DEVERR_SUCCESS
        End If

    End Function



    ''' <summary>
    ''' Opening the disk.
    ''' </summary>
    ''' <param name="Drive">Drive string the user that wants to format.</param>
    ''' <returns>0 = success, -6 = error of device access.</returns>
    ''' <remarks>
    ''' This function doesn't close the device if it fails to open the disk.</remarks>
    Public Function DiskOpen(ByVal Drive As String) As Integer

        ' A second open without DiskClose is refused, so the handles already held are not
        ' overwritten.
        If DiskHandle.Access = True Then Return DEVERR_STATE

        ' Success is returned even if a handle failed. The volume handle is then zero, and the
        ' physical handle is zero or a negative code, which VolumeLock and DiskRead/DiskWrite
        ' test.
        DiskHandle.Access = True
        DiskHandle.Volume = GetVolumeHandle(Drive)
        DiskHandle.PhyDrv = GetPhysicalDiskHandle(Drive)

        Return DEVERR_SUCCESS

    End Function


    ''' <summary>
    ''' Close the disk
    ''' </summary>
    ''' <returns>0 = success or -6 = error of device access.</returns>
    ''' <remarks>
    ''' This function close the disk has opened.</remarks>
    Public Function DiskClose() As Integer

        If DiskHandle.Access = False Then Return DEVERR_STATE

        Win32api.CloseHandle(DiskHandle.PhyDrv)
        Win32api.CloseHandle(DiskHandle.Volume)

        ' Clearing Access lets DiskOpen run again.
        DiskHandle.Access = False
        Return DEVERR_SUCCESS

    End Function


    ''' <summary>
    ''' Lock the volume.
    ''' </summary>
    ''' <returns>0 = sucess, -1 = error the handle is null or 
    ''' -2 = error of lock volume.</returns>
    ''' <remarks>
    ''' This function lock volume.</remarks>
    Public Function VolumeLock() As Integer
        Dim dwReturned As UInteger
        ' Zero is what GetVolumeHandle stores when the volume could not be opened.
        If DiskHandle.Volume.Equals(IntPtr.Zero) Then Return DEVERR_VOLUMEHANDLE

        Dim ret As Integer = _
            Win32api.DeviceIoControl(DiskHandle.Volume, Win32api.FSCTL_LOCK_VOLUME, IntPtr.Zero, _
                                     0, IntPtr.Zero, 0, dwReturned, Nothing)
        ' DeviceIoControl returns zero on failure. Locking fails while other handles hold files
        ' open on the volume.
        If ret = 0 Then
            Return DEVERR_VOLUMELOCK
        End If

        Return DEVERR_SUCCESS

    End Function


    ''' <summary>
    ''' Unlock the volume.
    ''' </summary>
    ''' <returns>0 = sucess, -1 = error the handle is null or 
    ''' -2 = error of unlock volume.</returns>
    ''' <remarks>
    ''' This function unlock volume.</remarks>
    Public Function VolumeUnlock() As Integer
        Dim dwReturned As UInteger
        If DiskHandle.Volume.Equals(IntPtr.Zero) Then Return DEVERR_VOLUMEHANDLE

        Dim ret As Integer = _
            Win32api.DeviceIoControl(DiskHandle.Volume, Win32api.FSCTL_UNLOCK_VOLUME, IntPtr.Zero, 0, _
                                     IntPtr.Zero, 0, dwReturned, Nothing)
        If ret = 0 Then
            Return DEVERR_VOLUMELOCK
        End If

        Return DEVERR_SUCCESS


    End Function


    ''' <summary>
    ''' Read block from disk at sector number.
    ''' </summary>
    ''' <param name="SectNo">Sector number will be reading.</param>
    ''' <param name="Data">Buffer that will be put data on this array if success.</param>
    ''' <param name="Size">Size of buffer that will be reading.</param>
    ''' <returns>0 = Success -6 = error of device access, 
    ''' -5 = error of physical handle, -7 = error of size data, 
    ''' -8 = error of pointer, -9 read error.</returns>
    ''' <remarks>The size of buffer have to multiplex 512.</remarks>
    '''
    Public Function DiskRead(ByVal SectNo As Integer, ByRef Data() As Byte, ByVal Size As Integer) As Integer
        Dim ret As Integer
        Dim bytesRead As UInteger


        If Not DiskHandle.Access Then Return DEVERR_STATE
        ' Rejects both zero (WMI exception) and the negative codes -4 and -5 that
        ' GetPhysicalDiskHandle stores in place of a handle.
        If DiskHandle.PhyDrv.ToInt32 <= 0 Then Return DEVERR_PHYSICALHANDLE
        ' Raw disk I/O moves whole 512-byte sectors, e.g. 1024 passes and 1000 is refused. Data
        ' must hold at least Size bytes.
        If Size Mod 512 <> 0 Then Return DEVERR_SIZE

        Dim numBytesToRead As UInteger = CType(Size, UInteger)
        ' Byte offset from sector number, e.g. sector 8 is 4096, passed as its low and high
        ' 32 bits.
        Dim offset As Long = CLng(SectNo) * 512

        ' Move method 0 seeks from the start of the disk.
        ret = Win32api.SetFilePointer(DiskHandle.PhyDrv, CType(offset And &HFFFFFFFFL, UInteger), CInt(offset >> 32), 0)
        If ret = Win32api.INVALID_SET_FILE_POINTER Then Return DEVERR_SEEK
        ret = Win32api.ReadFile(DiskHandle.PhyDrv, Data, numBytesToRead, bytesRead, Nothing)
        If ret = 0 Then Return DEVERR_ACCESS

        Return DEVERR_SUCCESS
    End Function


    ''' <summary>
    ''' Write a block to the disk at the sector number.
    ''' </summary>
    ''' <param name="SectNo">Sector number will write data to that sector.</param>
    ''' <param name="Data">Buffer will be writing data to disk.</param>
    ''' <param name="Size">Size of buffer that will be reading.</param>
    ''' <returns>0 = Success -6 = error of device access, 
    ''' -5 = error of physical handle, -7 = error of size data,
    ''' -8 = error of pointer, -9 Write error.</returns>
    ''' <remarks>The size  have to multiplex 512.</remarks>
    Public Function DiskWrite(ByVal SectNo As Integer, ByRef Data() As Byte, ByVal Size As Integer) As Integer
        Dim ret As Integer
        If Not DiskHandle.Access Then Return DEVERR_STATE
        If DiskHandle.PhyDrv.ToInt32 <= 0 Then Return DEVERR_PHYSICALHANDLE
        If Size Mod 512 <> 0 Then Return DEVERR_SIZE

        Dim numBytesToWrite As UInteger = CType(Size, UInteger)
        Dim bytesWriten As UInteger

        ' Same sector-to-byte conversion as DiskRead.
        Dim offset As Long = CLng(SectNo) * 512
        ret = Win32api.SetFilePointer(DiskHandle.PhyDrv, CType(offset And &HFFFFFFFFL, UInteger), CInt(offset >> 32), 0)
        If ret = Win32api.INVALID_SET_FILE_POINTER Then Return DEVERR_SEEK
        ret = Win32api.WriteFile(DiskHandle.PhyDrv, Data, numBytesToWrite, bytesWriten, Nothing)
        If ret = 0 Then Return DEVERR_ACCESS

        Return DEVERR_SUCCESS
    End Function


    ''' <summary>
    ''' Get the volume handle.
    ''' </summary>
    ''' <param name="Drive">Drive string the user what to format.</param>
    ''' <returns>0 = error of create file else volume handle has already open.</returns>
    ''' <remarks>Use this function to open volume.</remarks>
    Private Function GetVolumeHandle(ByVal Drive As String) As IntPtr
        ' Drive is expected in the "E:\" form from MakeDiskList. Remove(2) keeps "E:", giving the
        ' volume path "\\.\E:".
        Dim VolumeDrive As String = "\\.\" & Drive.Remove(2)

        Dim handle As IntPtr = _
    Win32api.CreateFile(VolumeDrive, Win32api.GENERIC_READ + _
                        Win32api.GENERIC_WRITE, Win32api.FILE_SHARE_READ + _
                        Win32api.FILE_SHARE_WRITE, IntPtr.Zero, Win32api.OPEN_EXISTING, 0, _
                        IntPtr.Zero)

        ' The invalid handle value -1 is turned into zero, which VolumeLock tests for.
        If handle.ToInt32 = -1 Then Return IntPtr.Zero
        Return handle

    End Function


    ''' <summary>
    ''' Get a physical disk handle. 
    ''' </summary>
    ''' <param name="Drive">Drive string the user what to format.</param>
    ''' <returns>advance handle if sucess 
    ''' -4 = error of can't get physical name or -5 = error of physical handle 
    ''' is invalid.</returns>
    ''' <remarks>Use this function to open physical disk.</remarks>
    Private Function GetPhysicalDiskHandle(ByVal Drive As String) As IntPtr
        Dim DriveName As String = String.Empty
        Dim handle As IntPtr
        Try
            ' Walks the WMI associations from logical disk to partition to physical disk to get a
            ' name such as "\\.\PHYSICALDRIVE1".
            Dim disk As New ManagementObject( _
              "Win32_LogicalDisk=""" + Drive.Remove(2) + """")


            'Enumerate the partitions in the disk.
            For Each partition As ManagementObject In disk.GetRelated("Win32_DiskPartition")
                'Enumerate the disks that that partition is associated with.
                For Each physicalDisk As ManagementObject In partition.GetRelated("Win32_Diskdrive")

                    DriveName = CType(physicalDisk.Properties("Name").Value, String)

                    ' Leaves only the inner loop. With several partitions, the disk found for the
                    ' last one is kept.
                    Exit For
                Next
            Next
            If DriveName = String.Empty Then
                ' The error code is returned in place of a handle, and callers detect it by its
                ' negative value.
                Return CType(DEVERR_PHYSICALNAME, IntPtr)
            End If

            handle = Win32api.CreateFile(DriveName, Win32api.GENERIC_READ + _
                                Win32api.GENERIC_WRITE, Win32api.FILE_SHARE_READ + _
                                Win32api.FILE_SHARE_WRITE, IntPtr.Zero, Win32api.OPEN_EXISTING, 0, _
                                IntPtr.Zero)
            If handle.ToInt32 = -1 Then
                Return CType(DEVERR_PHYSICALHANDLE, IntPtr)
            End If
        Catch ex As Exception
            ' Any WMI or access exception leaves a zero handle.
            handle = IntPtr.Zero
        End Try

        Return handle

    End Function


End Module
End Namespace

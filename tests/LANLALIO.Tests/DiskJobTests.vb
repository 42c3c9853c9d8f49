Imports System.IO
Imports System.Linq
Imports LANLALIO.Common
Imports Xunit

''' <summary>Load, write and format through ParamAcc and DiskIo, on drive E's image in a folder of
''' the test's own, with the stand-ins loaded (tests/run.sh).</summary>
Public Class DiskJobTests

    ' The settings block's identifier, bytes 0 to 31 of sector 1: the on-disk format.
    Private Shared ReadOnly Identifier As Byte() = {
        &H68, &H2A, &H5F, &HF, &H4F, &H1A, &H79, &H3E, &H30, &HA8, &H30,
        &HFC, &H30, &HFB, &H30, &HA2, &H30, &HF3, &H30, &HC9, &H30, &HFB,
        &H30, &HC7, &H30, &HA4, 0, 0, 0, 0, 0, 0}

    ' Bytes 32 to 53 of the block, and the Parameter they stand for. The interval 300 is stored
    ' low byte first.
    Private Shared ReadOnly Values As Byte() = {
        4, 1, 1, 3, 1, 1, &H2C, &H1, 1, 1, 2, 1, 1, 1, 1, 0, 24, 2, 29, 13, 45, 59}
    ''' <summary>
    ''' Stored is Values read field by field; bytes &amp;H2C and &amp;H1 give Interval 44 + 1 × 256
    ''' = 300.
    ''' </summary>
    Private Shared ReadOnly Stored As New ParamAcc.Parameter With {
        .BaudRate = 4, .BitParity = 1, .DecimalPont = 1, .LineData = 3, .Buzzer = 1, .Mode = 1,
        .Interval = 300, .DateTime = 1, .DataType = 1, .DateOrder = 2, .OtherCompany = 1,
        .RecordMode = 1, .AllData = 1, .Destination = 1,
        .Year = 24, .Month = 2, .Day = 29, .Hour = 13, .Min = 45, .Sec = 59}

    Private ReadOnly Image As String

    Public Sub New()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("LANLALIO_DISKS", folder)
        Image = Path.Combine(folder, "E.img")
    End Sub

    ''' <summary>Writes drive E's image, 8 sectors of &amp;HA5, with Values at byte 32 of sector 1
    ''' and, when asked, the identifier before them; returns what was written.</summary>
    Private Function MakeDisk(ByVal withIdentifier As Boolean) As Byte()
        ' The &HA5 fill lets any sector that a write or format touches stand out from the
        ' untouched ones.
        Dim disk As Byte() = Enumerable.Repeat(CByte(&HA5), 8 * 512).ToArray()
        If withIdentifier Then Identifier.CopyTo(disk, 512)
        Values.CopyTo(disk, 512 + 32)
        File.WriteAllBytes(Image, disk)
        Return disk
    End Function

    <Fact>
    Public Sub LoadReadsTheStoredValues()
        MakeDisk(True)
        Dim prm As ParamAcc.Parameter
        Assert.Equal(0, ParamAcc.GetParameter("E:\", prm))
        Assert.Equal(Stored, prm)

        MakeDisk(False)
        prm = New ParamAcc.Parameter
        ' Without the identifier the load returns DEVERR_DATA and leaves the structure at its
        ' defaults, though the value bytes are still on disk.
        Assert.Equal(DiskIo.DEVERR_DATA, ParamAcc.GetParameter("E:\", prm))
        Assert.Equal(New ParamAcc.Parameter, prm)
    End Sub

    <Fact>
    Public Sub WriteRewritesSectorOneOnly()
        Dim before As Byte() = MakeDisk(True)
        Dim prm As ParamAcc.Parameter = Stored
        Assert.Equal(0, ParamAcc.SetParameter("E:\", prm, 0))

        ' Sector 1 must become the 32 identifier bytes, the 22 value bytes and 458 bytes of &HFF
        ' (54 + 458 = 512), while sectors 0 and 2 to 7 keep their &HA5.
        Dim block As Byte() = Identifier.Concat(Values).Concat(Enumerable.Repeat(CByte(&HFF), 512 - 54)).ToArray()
        Dim expected As Byte() = before.Take(512).Concat(block).Concat(before.Skip(1024)).ToArray()
        Assert.Equal(expected, File.ReadAllBytes(Image))

        ' With the last argument 1 the only difference is the identifier's last byte, which is
        ' expected to be &H38.
        Assert.Equal(0, ParamAcc.SetParameter("E:\", prm, 1))
        expected(512 + 31) = &H38
        Assert.Equal(expected, File.ReadAllBytes(Image))

        before = MakeDisk(False)
        ' Without the identifier the write is refused with DEVERR_DATA and no byte of the image
        ' changes.
        Assert.Equal(DiskIo.DEVERR_DATA, ParamAcc.SetParameter("E:\", prm, 0))
        Assert.Equal(before, File.ReadAllBytes(Image))
    End Sub

    <Fact>
    Public Sub FormatClearsTheDisk()
        MakeDisk(True)
        Assert.Equal(DiskIo.DEVERR_SUCCESS, DiskIo.DiskFormat(IntPtr.Zero, "E:\"))
        Assert.Equal(New Byte(8 * 512 - 1) {}, File.ReadAllBytes(Image))
    End Sub

    <Fact>
    Public Sub ReadAndWriteReachSectorsPastFourGigabytes()
        ' A sparse 5 GB image; sector 9000000 starts at byte 4608000000.
        Const Sector As Integer = 9000000
        Dim marker As Byte() = Enumerable.Repeat(CByte(&H5A), 512).ToArray()
        Using disk As New FileStream(Image, FileMode.Create)
            disk.SetLength(5L << 30)
            ' CLng comes first because 9000000 × 512 = 4,608,000,000 overflows Integer; that
            ' offset is past 4,294,967,296, so DiskRead and DiskWrite must carry it in more than
            ' 32 bits.
            disk.Seek(CLng(Sector) * 512, SeekOrigin.Begin)
            disk.Write(marker, 0, 512)
        End Using

        Dim buffer(511) As Byte
        Assert.Equal(DiskIo.DEVERR_SUCCESS, DiskIo.DiskOpen("E:\"))
        Try
            Assert.Equal(DiskIo.DEVERR_SUCCESS, DiskIo.DiskRead(Sector, buffer, 512))
            Assert.Equal(marker, buffer)
            Assert.Equal(DiskIo.DEVERR_SUCCESS, DiskIo.DiskWrite(Sector + 1, marker, 512))
        Finally
            ' DiskIo keeps its open state between calls, and a second open fails with
            ' DEVERR_STATE, so the Finally closes it even when an assertion fails.
            DiskIo.DiskClose()
        End Try

        Using disk As FileStream = File.OpenRead(Image)
            disk.Seek((CLng(Sector) + 1) * 512, SeekOrigin.Begin)
            disk.Read(buffer, 0, 512)
        End Using
        ' Deleting before the last assertion keeps a mismatch from leaving the 5 GB image behind.
        File.Delete(Image)
        Assert.Equal(marker, buffer)
    End Sub

    <Fact>
    Public Sub DiskIoErrorCodes()
        MakeDisk(True)
        Dim buffer(1023) As Byte
        Assert.Equal(DiskIo.DEVERR_SUCCESS, DiskIo.DiskOpen("E:\"))
        ' Opening while already open, or locking twice, is an error and not a repeated success.
        Assert.Equal(DiskIo.DEVERR_STATE, DiskIo.DiskOpen("E:\"))
        Assert.Equal(DiskIo.DEVERR_SUCCESS, DiskIo.VolumeLock())
        Assert.Equal(DiskIo.DEVERR_VOLUMELOCK, DiskIo.VolumeLock())
        ' A length of 1000 is refused with DEVERR_SIZE although the buffer holds 1024 bytes.
        Assert.Equal(DiskIo.DEVERR_SIZE, DiskIo.DiskRead(1, buffer, 1000))
        Assert.Equal(DiskIo.DEVERR_SIZE, DiskIo.DiskWrite(1, buffer, 1000))
        Assert.Equal(DiskIo.DEVERR_SUCCESS, DiskIo.DiskClose())
        Assert.Equal(DiskIo.DEVERR_STATE, DiskIo.DiskClose())
        Assert.Equal(DiskIo.DEVERR_STATE, DiskIo.DiskRead(1, buffer, 512))

        ' Drive F has no disk.
        Assert.Equal(DiskIo.DEVERR_SUCCESS, DiskIo.DiskOpen("F:\"))
        Assert.Equal(DiskIo.DEVERR_VOLUMEHANDLE, DiskIo.VolumeLock())
        Assert.Equal(DiskIo.DEVERR_PHYSICALHANDLE, DiskIo.DiskRead(1, buffer, 512))
        Assert.Equal(DiskIo.DEVERR_SUCCESS, DiskIo.DiskClose())
        Dim prm As ParamAcc.Parameter
        ' ParamAcc passes the volume-handle error through unchanged; formatting F reports
        ' DEVERR_ACCESS instead.
        Assert.Equal(DiskIo.DEVERR_VOLUMEHANDLE, ParamAcc.GetParameter("F:\", prm))
        Assert.Equal(DiskIo.DEVERR_ACCESS, DiskIo.DiskFormat(IntPtr.Zero, "F:\"))

        Assert.Equal(DiskIo.DEVERR_NODISK, DiskIo.DiskFormat(IntPtr.Zero, String.Empty))
    End Sub

End Class

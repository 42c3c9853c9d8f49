' Reads and writes a device settings block on a data disk, then validates and converts its values.
' GetParameter and SetParameter open the drive through DiskIo, lock the volume and run a fixed
' chain of DiskRead calls into one 1536-byte buffer, stopping at the first nonzero error code.
' BufferToParameter decodes the buffer: it requires a 32-byte identifier at the start, then maps
' fixed byte offsets onto Parameter fields. SetParameter re-encodes the values with
' ParameterToBuffer and writes 512 bytes back. The remaining helpers map recording intervals to
' list indexes, pick a decimal point code from the thread culture and repair out-of-range fields.
Namespace Common
Friend Module ParamAcc
    '**************************************************************************
    '* Types 
    '**************************************************************************
    Public Structure Parameter
        ''' <summary>
        ''' Fields sit in declaration order from byte 32 of the block, BaudRate at 32 through
        ''' Destination at 46; byte 47 is skipped, so Year through Sec occupy bytes 48 to 53.
        ''' </summary>
        Public BaudRate As Byte
        Public BitParity As Byte 'Data and parity bit
        Public DecimalPont As Byte
        Public LineData As Byte 'User message
        Public Buzzer As Byte 'Alarm sound
        Public Mode As Byte 'Recording mode(interval,scheduled)
        ''' <summary>
        ''' Interval is the only two-byte field: low byte at offset 38, high byte at 39.
        ''' CheckParameter accepts only values listed in IntervalNum.
        ''' </summary>
        Public Interval As UInt16 'Recording interval
        Public DateTime As Byte 'Date and time
        Public DataType As Byte 'Date type
        Public DateOrder As Byte 'Date order
        Public OtherCompany As Byte
        Public RecordMode As Byte
        Public AllData As Byte 'RecordHold
        Public Destination As Byte 'Language(C/F)
        Public Year As Byte 'Year
        Public Month As Byte 'Month
        Public Day As Byte 'Day
        Public Hour As Byte 'Hour
        Public Min As Byte 'Minutes
        Public Sec As Byte 'Second
    End Structure

    '**************************************************************************
    '* Identfier Code 
    '**************************************************************************
    Private Identifier() As Byte = { _
        &H68, &H2A, &H5F, &HF, &H4F, &H1A, &H79, &H3E, &H30, &HA8, &H30, _
        &HFC, &H30, &HFB, &H30, &HA2, &H30, &HF3, &H30, &HC9, &H30, &HFB, _
        &H30, &HC7, &H30, &HA4, 0, 0, 0, 0, 0, 0}

    '**************************************************************************
    '* Recording Value of Fixed 
    '**************************************************************************
    Private IntervalNum() As Integer = { _
        1, 2, 5, 10, 15, 20, 30, 60, 120, 300, 600, 900, 1200, 1800, _
        3600}

    '**************************************************************************
    '* Settings Read 
    '**************************************************************************
    Public Function GetParameter(ByVal Drive As String, _
    ByRef Param As Parameter) As Integer
        Dim ErrCode As Integer
        ' Upper bound 1535 gives 1536 bytes, the largest length any DiskRead below asks for, but
        ' only bytes 0 to 53 are decoded.
        Dim Buffer(1535) As Byte

        'データディスクを開く 
        ErrCode = DiskIo.DiskOpen(Drive)
        ' If the open fails, only DiskClose runs and the open's error code is returned.
        If ErrCode = 0 Then
            'ボリュームをロックする 
            ErrCode = DiskIo.VolumeLock()
            If ErrCode = 0 Then
                ' Each read runs only if every earlier call returned 0, so the first nonzero code
                ' ends the chain and becomes the return value. All reads share one buffer, so the
                ' decode step works on the buffer as the final read leaves it.
                ErrCode = DiskIo.DiskRead(1, Buffer, 1024)
                If ErrCode = 0 Then
                    ErrCode = DiskIo.DiskRead(1, Buffer, 512)
                    If ErrCode = 0 Then
                        ErrCode = DiskIo.DiskRead(0, Buffer, 1536)
                        If ErrCode = 0 Then
                            ErrCode = DiskIo.DiskRead(0, Buffer, 512)
                            If ErrCode = 0 Then
                                ErrCode = DiskIo.DiskRead(0, Buffer, 1024)
                                If ErrCode = 0 Then
                                    ErrCode = DiskIo.DiskRead(1, Buffer, 1024)
                                    If ErrCode = 0 Then
                                        ErrCode = DiskIo.DiskRead(0, Buffer, 1024)
                                        If ErrCode = 0 Then
                                            ErrCode = DiskIo.DiskRead(2, Buffer, 512)
                                            If ErrCode = 0 Then
                                                ErrCode = DiskIo.DiskRead(0, Buffer, 1536)
                                                If ErrCode = 0 Then
                                                    ErrCode = DiskIo.DiskRead(1, Buffer, 512)
                                                    If ErrCode = 0 Then
                                                        ' A missing identifier returns DiskIo.DEVERR_DATA
                                                        ' before any field is assigned, so the caller's
                                                        ' Param keeps its previous contents.
                                                        ErrCode = BufferToParameter( _
                                                        Buffer, Param, 0)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Unlock runs whenever the open succeeded, even if locking failed. Its result is
            ' ignored, so ErrCode still holds the first failure from the chain.
            DiskIo.VolumeUnlock()
        End If
        'データディスクを閉じる 
        DiskIo.DiskClose()
        ' Returns 0 only when open, lock, every read and the decode all succeeded.
        Return ErrCode
    End Function

    '**************************************************************************
    '* Settings Writing 
    '**************************************************************************
    Public Function SetParameter(ByVal Drive As String, _
    ByRef Param As Parameter, ByVal Type As Integer) As Integer
        Dim ErrCode As Integer
        Dim Buffer(1535) As Byte
        ' PrevParam is decoded from the disk before anything is written. That decode checks the
        ' identifier, so a disk without a valid settings block is never overwritten.
        Dim PrevParam As Parameter

        'データディスクを開く 
        ErrCode = DiskIo.DiskOpen(Drive)
        If ErrCode = 0 Then
            'ボリュームをロックする 
            ErrCode = DiskIo.VolumeLock()
            If ErrCode = 0 Then
                ErrCode = DiskIo.DiskRead(1, Buffer, 1024)
                If ErrCode = 0 Then
                    ErrCode = DiskIo.DiskRead(1, Buffer, 512)
                    If ErrCode = 0 Then
                        ErrCode = DiskIo.DiskRead(0, Buffer, 1536)
                        If ErrCode = 0 Then
                            ErrCode = DiskIo.DiskRead(0, Buffer, 512)
                            If ErrCode = 0 Then
                                ErrCode = DiskIo.DiskRead(0, Buffer, 1024)
                                If ErrCode = 0 Then
                                    ErrCode = DiskIo.DiskRead(1, Buffer, 1024)
                                    If ErrCode = 0 Then
                                        ErrCode = DiskIo.DiskRead(0, Buffer, 1024)
                                        If ErrCode = 0 Then
                                            ErrCode = DiskIo.DiskRead(2, Buffer, 512)
                                            If ErrCode = 0 Then
                                                ErrCode = DiskIo.DiskRead(0, Buffer, 1536)
                                                If ErrCode = 0 Then
                                                    ErrCode = DiskIo.DiskRead(1, Buffer, 512)
                                                    If ErrCode = 0 Then
                                                        ' A mismatch stops here with DEVERR_DATA, before
                                                        ' ParameterToBuffer or DiskWrite runs.
                                                        ErrCode = BufferToParameter( _
                                                        Buffer, PrevParam, 0)
                                                        If ErrCode = 0 Then
                                                            ' This reuses the freshly read buffer.
                                                            ' ParameterToBuffer overwrites only bytes 0 to 511,
                                                            ' so bytes 512 to 1535 keep what was read.
                                                            ErrCode = ParameterToBuffer( _
                                                            Buffer, Param, Type)
                                                            If ErrCode = 0 Then
                                                                ' Only the first 512 bytes, the block
                                                                ' ParameterToBuffer rebuilt, are written back.
                                                                ErrCode = DiskIo.DiskWrite(1, Buffer, 512)
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Unlock and close follow the same rule as in GetParameter, so a failed write still
            ' releases the volume.
            DiskIo.VolumeUnlock()
        End If
        'データディスクを閉じる 
        DiskIo.DiskClose()
        Return ErrCode
    End Function

    '**************************************************************************
    '* Input Buffer Data Parameter 
    '* Input 
    '* Values of Buffer Parameter ByRef types 
    '*      Type = 0 Display Use or Save Use 
    '*             1 SetParameter Function Use 
    '* Output 
    '*      Value returned of Parameter type 
    '**************************************************************************
    Private Function BufferToParameter(ByRef Buffer() As Byte, _
    ByRef Param As Parameter, ByVal Type As Integer) As Integer
        Dim Num As Integer

        '識別コードの比較 
        For Num = 0 To Identifier.Length - 1
            ' All 32 identifier bytes must match exactly, including the trailing zero bytes; one
            ' differing byte rejects the whole buffer.
            If Buffer(Num) <> Identifier(Num) Then
                Return DiskIo.DEVERR_DATA
            End If
        Next
        '値の代入 
        Param.BaudRate = Buffer(32)
        Param.BitParity = Buffer(33)
        Param.DecimalPont = Buffer(34)
        Param.LineData = Buffer(35)
        Param.Buzzer = Buffer(36)
        Param.Mode = Buffer(37)
        ' This rebuilds the little-endian pair. For example, bytes 38=16 and 39=14 give 14*256+16
        ' = 3600.
        Param.Interval = CUShort(Buffer(39) * 256 + Buffer(38))
        Param.DateTime = Buffer(40)
        Param.DataType = Buffer(41)
        Param.DateOrder = Buffer(42)
        Param.OtherCompany = Buffer(43)
        Param.RecordMode = Buffer(44)
        Param.AllData = Buffer(45)
        Param.Destination = Buffer(46)
        ' Byte 47 is not read; ParameterToBuffer always writes 0 there.
        Param.Year = Buffer(48)
        Param.Month = Buffer(49)
        Param.Day = Buffer(50)
        Param.Hour = Buffer(51)
        Param.Min = Buffer(52)
        Param.Sec = Buffer(53)
        ' Once the identifier matches, the result is always 0; field values are not range-checked
        ' here, which is what CheckParameter is for.
        Return 0
    End Function
    '**************************************************************************
    '* Input Parameter Data Buffer 
    '* Input 
    '* The contents of the type Parameter parameters. 
    '*      Type = 0 Values of eventually display use or save. 
    '*             1 Values of SetParameter function use. 
    '* Output 
    '*      Values of contents Buffer ByRef types. 
    '**************************************************************************
    Private Function ParameterToBuffer(ByRef Buffer() As Byte, _
    ByRef Param As Parameter, ByVal Type As Integer) As Integer
        Dim Num As Integer
        Dim IntervalLow As Byte
        Dim IntervalHigh As Byte

        'バッファーの初期化 
        For Num = 0 To &H1FF
            Buffer(Num) = &HFF
        Next
        '識別コードの代入 
        For Num = 0 To Identifier.Length - 1
            ' The identifier overwrites bytes 0 to 31, ending just before BaudRate at 32, so a
            ' block written here passes BufferToParameter's check.
            Buffer(Num) = Identifier(Num)
        Next
        '値の代入 
        IntervalLow = CByte(Param.Interval Mod 256)
        IntervalHigh = CByte(Param.Interval \ 256)
        Buffer(32) = Param.BaudRate
        Buffer(33) = Param.BitParity
        Buffer(34) = Param.DecimalPont
        Buffer(35) = Param.LineData
        Buffer(36) = Param.Buzzer
        Buffer(37) = Param.Mode
        Buffer(38) = IntervalLow
        Buffer(39) = IntervalHigh
        Buffer(40) = Param.DateTime
        Buffer(41) = Param.DataType
        Buffer(42) = Param.DateOrder
        Buffer(43) = Param.OtherCompany
        Buffer(44) = Param.RecordMode
        Buffer(45) = Param.AllData
        Buffer(46) = Param.Destination
        ' The gap byte between Destination and Year is fixed at 0 rather than left at &HFF.
        Buffer(47) = 0
        Buffer(48) = Param.Year
        Buffer(49) = Param.Month
        Buffer(50) = Param.Day
        Buffer(51) = Param.Hour
        Buffer(52) = Param.Min
        Buffer(53) = Param.Sec
        ' Byte 31 is the last identifier byte, so this must run after the identifier copy or the
        ' copy would overwrite it. When it changes, the block written to disk no longer matches
        ' the identifier that BufferToParameter requires.
        If Type <> 0 Then
            '[Clock set]のチェックを外す 
            Buffer(31) = &H38
        End If
        Return 0
    End Function

    '**************************************************************************
    '* Converts the decimal point symbol code 2 into the symbol number for 
    '* the current language; other codes are returned unchanged. 
    '* Input  Decimal point symbol number 
    '* Output Current selection the symbol number 
    '**************************************************************************
    Public Function ConvertDecimalPoint(ByVal DecimalPoint As Integer) As Integer
        ' Codes other than 2 pass through unchanged; for example, 0 returns 0.
        If DecimalPoint <> 2 Then
            Return DecimalPoint
        End If
        Dim Culture As System.Globalization.CultureInfo = _
            System.Threading.Thread.CurrentThread.CurrentCulture
        ' Only the language part of the culture is tested, so any German-language culture maps 2
        ' to 1, and every other culture maps 2 to 0.
        Select Case Culture.TwoLetterISOLanguageName
            Case "de"
                DecimalPoint = 1
            Case Else
                DecimalPoint = 0
        End Select
        Return DecimalPoint
    End Function

    '**************************************************************************
    ' Convert the selected index(0,1,2,...) to the interval time(1,2,5,..)
    '**************************************************************************
    Public Function ConvertSelectedIndexToIntervalTime(ByVal Interval As Integer) As Integer
        ' An index past the table falls back to the first entry: index 7 gives 60, while index 15
        ' or above gives 1.
        If Interval >= IntervalNum.Length Then
            Return IntervalNum(0)
        Else
            Return IntervalNum(Interval)
        End If
    End Function

    '**************************************************************************
    ' Convert the interval time(1,2,5,..) to the selected index(0,1,2,...)
    '**************************************************************************
    Public Function ConvertIntervalTimeToSelectedIndex(ByVal Interval As Integer) As Integer
        Dim Num As Integer
        '記録間隔の数値をコンボボックスのインデックスに変換する 
        For Num = 0 To IntervalNum.Length - 1
            ' On a match, Exit For leaves Num at the matching index; 300 gives 9.
            If Interval = IntervalNum(Num) Then
                Exit For
            End If
        Next Num
        ' If nothing matched, the loop finishes with Num equal to the table length (15), so an
        ' unknown interval such as 45 returns index 0.
        If (Num >= IntervalNum.Length) Then
            Return 0
        Else
            Return Num
        End If
    End Function

    '**************************************************************************
    '* Parameter check 
    '* Input  Parameters to verify 
    '* Output True: all values are valid 
    '*        False: invalid values were found and replaced by defaults 
    '**************************************************************************
    Public Function CheckParameter(ByRef Prm As Parameter) As Boolean
        Dim Num As Integer
        ' It starts True and is cleared by any repair, but every check still runs, so one call
        ' fixes all bad fields at once.
        Dim ReturnValue As Boolean = True

        ' Each check that fails replaces the field with a fixed default, and the caller's
        ' structure is changed through ByRef. BaudRate defaults to 2; the other fields default to
        ' 0, except Month, which defaults to 1.
        If Prm.BaudRate < 0 Or Prm.BaudRate > 5 Then
            Prm.BaudRate = 2
            ReturnValue = False
        End If
        If Prm.BitParity < 0 Or Prm.BitParity > 2 Then
            Prm.BitParity = 0
            ReturnValue = False
        End If
        If Prm.DecimalPont < 0 Or Prm.DecimalPont > 1 Then
            Prm.DecimalPont = 0
            ReturnValue = False
        End If
        If Prm.LineData < 0 Or Prm.LineData > 6 Then
            Prm.LineData = 0
            ReturnValue = False
        End If
        If Prm.Buzzer < 0 Or Prm.Buzzer > 1 Then
            Prm.Buzzer = 0
            ReturnValue = False
        End If
        If Prm.Mode < 0 Or Prm.Mode > 1 Then
            Prm.Mode = 0
            ReturnValue = False
        End If
        '記録間隔の数値をコンボボックスのインデックスに変換する 
        For Num = 0 To IntervalNum.Length - 1
            ' This uses the same lookup as ConvertIntervalTimeToSelectedIndex; an interval not in
            ' the table is replaced by IntervalNum(0).
            If Prm.Interval = IntervalNum(Num) Then
                Exit For
            End If
        Next Num
        If Num >= IntervalNum.Length Then
            Prm.Interval = CUShort(IntervalNum(0))
        End If
        If Prm.DateTime < 0 Or Prm.DateTime > 1 Then
            Prm.DateTime = 0
            ReturnValue = False
        End If
        If Prm.DataType < 0 Or Prm.DataType > 1 Then
            Prm.DataType = 0
            ReturnValue = False
        End If
        If Prm.DateOrder < 0 Or Prm.DateOrder > 2 Then
            Prm.DateOrder = 0
            ReturnValue = False
        End If
        If Prm.OtherCompany < 0 Or Prm.OtherCompany > 1 Then
            Prm.OtherCompany = 0
            ReturnValue = False
        End If
        If Prm.RecordMode < 0 Or Prm.RecordMode > 1 Then
            Prm.RecordMode = 0
            ReturnValue = False
        End If
        If Prm.AllData < 0 Or Prm.AllData > 1 Then
            Prm.AllData = 0
            ReturnValue = False
        End If
        If Prm.Destination < 0 Or Prm.Destination > 1 Then
            Prm.Destination = 0
            ReturnValue = False
        End If
        ' Year holds a two-digit year, since the date test below adds 2000.
        If Prm.Year < 0 Or Prm.Year > 99 Then
            Prm.Year = 0
            ReturnValue = False
        End If
        If Prm.Month < 1 Or Prm.Month > 12 Then
            Prm.Month = 1
            ReturnValue = False
        End If
        If Prm.Hour < 0 Or Prm.Hour > 23 Then
            Prm.Hour = 0
            ReturnValue = False
        End If
        If Prm.Min < 0 Or Prm.Min > 59 Then
            Prm.Min = 0
            ReturnValue = False
        End If
        If Prm.Sec < 0 Or Prm.Sec > 59 Then
            Prm.Sec = 0
            ReturnValue = False
        End If
        ' Day has no range check of its own. It is validated by building a real date from the
        ' already repaired Year and Month, which also catches month lengths and leap years. For
        ' example, Year 23, Month 2, Day 29 throws and Day becomes 1, while Year 24 keeps Day 29.
        Try
            Dim Value As New System.DateTime(Prm.Year + 2000, Prm.Month, Prm.Day)
        Catch ex As Exception
            Prm.Day = 1
            ReturnValue = False
        End Try

        ' True means nothing was changed; False means at least one field was replaced with its
        ' default.
        Return ReturnValue
    End Function
End Module
End Namespace

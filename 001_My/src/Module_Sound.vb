' Wraps the Windows waveform audio API (winmm.dll) for recording and playback, and converts
' between 8-bit mu-law and linear PCM. The structures and enums mirror the native headers, flags,
' callback messages and result codes so the P/Invoke declarations can marshal them. The delegates
' give the callback signatures passed to waveInOpen and waveOutOpen. The device helpers walk ids 0
' to GetNumDevs-1 through GetDevCaps, so a device id is its position in that enumeration. Each
' buffer codec overload calls the per-sample function of the same name once per frame.
Imports System.Runtime.InteropServices

Module Module_Sound

    ''' <summary>
    ''' Sequential layout keeps the field order of the native header. lpData points at a buffer of
    ''' dwBufferLength bytes, and the header is passed ByRef to the prepare, add, write and
    ''' unprepare calls with its size as the last argument.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Public Structure WAVEHDR
        Public lpData As IntPtr
        Public dwBufferLength As Integer
        Public dwBytesRecorded As Integer
        Public dwUser As IntPtr
        Public dwFlags As WaveHdrFlags
        Public dwLoops As Integer
        Public lpNext As IntPtr
        Public reserved As IntPtr
    End Structure

    ''' <summary>
    ''' Bit flags, combined with Or in WAVEHDR.dwFlags; the driver sets WHDR_DONE when it has
    ''' finished with a buffer.
    ''' </summary>
    <Flags()> _
    Public Enum WaveHdrFlags
        WHDR_DONE = &H1        ' done bit
        WHDR_PREPARED = &H2    ' set if this header has been prepared
        WHDR_BEGINLOOP = &H4   ' loop start block
        WHDR_ENDLOOP = &H8     ' loop end block
        WHDR_INQUEUE = &H10    ' reserved for driver
    End Enum

    ''' <summary>
    ''' Pack 4 and a 32-character ByValTStr name give the native field layout. CharSet.Auto here and
    ''' on waveOutGetDevCaps makes the structure and the function resolve to the same ANSI or wide
    ''' variant, so the name decodes correctly.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto, Pack:=4)> _
    Public Structure WAVEOUTCAPS
        Public wMid As Short
        Public wPid As Short
        Public vDriverVersion As Integer
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=32)> Public szPname As String
        Public dwFormats As Integer
        Public wChannels As Short
        Public wReserved As Short
        Public dwSupport As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto, Pack:=4)> _
    Public Structure WAVEINCAPS
        Public wMid As Short
        Public wPid As Short
        Public vDriverVersion As Integer
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=32)> Public szPname As String
        Public dwFormats As Integer
        Public wChannels As Short
        Public wReserved As Short
        Public dwSupport As Integer
    End Structure

    ''' <summary>
    ''' Has no StructLayout attribute, but VB structures lay out sequentially by default, which the
    ''' native format block requires. For PCM, nBlockAlign is nChannels * wBitsPerSample / 8 and
    ''' nAvgBytesPerSec is nSamplesPerSec * nBlockAlign.
    ''' </summary>
    Public Structure WAVEFORMATEX
        Public wFormatTag As UShort
        Public nChannels As UShort
        Public nSamplesPerSec As Integer
        Public nAvgBytesPerSec As Integer
        Public nBlockAlign As UShort
        Public wBitsPerSample As UShort
        Public cbSize As UShort
    End Structure

    <Flags()> _
    Public Enum HRESULT As Long
        S_OK = 0&
        S_FALSE = 1&
    End Enum

    ''' <summary>
    ''' Arrive as the msg argument of DelegateWaveInProc when a function callback is used.
    ''' </summary>
    Public Enum WIM_Messages
        OPEN = &H3BE            'MM_WIM_OPEN
        CLOSE = &H3BF           'MM_WIM_CLOSE
        DATA = &H3C0            'MM_WIM_DATA
    End Enum

    Public Enum WOM_Messages
        OPEN = &H3BB            'MM_WOM_OPEN
        CLOSE = &H3BC           'MM_WOM_CLOSE
        DONE = &H3BD            'MM_WOM_DONE
    End Enum

    Public Enum MMSYSERR
        MMSYSERR_BASE = 0&
        MMSYSERR_NOERROR = 0&       ' // no error
    End Enum

    ''' <summary>
    ''' Members without a value continue counting from the one before, so MMSYSERR_ERROR is 1 and
    ''' MMSYSERR_HANDLEBUSY is 12, which leaves the explicit 13 contiguous.
    ''' </summary>
    Public Enum MMRESULT
        MMSYSERR_NOERROR = 0&       ' // no error
        MMSYSERR_ERROR       ' // unspecified error
        MMSYSERR_BADDEVICEID  ' // device ID out of range
        MMSYSERR_NOTENABLED   ' // driver failed enable
        MMSYSERR_ALLOCATED    ' // device already allocated
        MMSYSERR_INVALHANDLE  ' // device handle is invalid
        MMSYSERR_NODRIVER     ' // no device driver present
        MMSYSERR_NOMEM       ' // memory allocation error
        MMSYSERR_NOTSUPPORTED ' // function isn't supported
        MMSYSERR_BADERRNUM    ' // error value out of range
        MMSYSERR_INVALFLAG    ' // invalid flag passed
        MMSYSERR_INVALPARAM   ' // invalid parameter passed
        MMSYSERR_HANDLEBUSY   ' // handle being used

        MMSYSERR_INVALIDALIAS = 13  '/* invalid alias */
        MMSYSERR_BADDB = 14         '/* bad registry database */
        MMSYSERR_KEYNOTFOUND = 15   '/* registry key not found */
        MMSYSERR_READERROR = 16     '/* registry read error */
        MMSYSERR_WRITEERROR = 17    '/* registry write error */
        MMSYSERR_DELETEERROR = 18   '/* registry delete error */
        MMSYSERR_VALNOTFOUND = 19   '/* registry value not found */
        MMSYSERR_NODRIVERCB = 20    '/* driver does not call DriverCallback */

        WAVERR_BADFORMAT = 32       '/* unsupported wave format */
        WAVERR_STILLPLAYING = 33    '/* still something playing */
        WAVERR_UNPREPARED = 34      '/* header not prepared */
    End Enum

    <Flags()> _
    Public Enum WaveFormatFlags
        WAVE_FORMAT_PCM = &H1  '// single input Or multiple output
    End Enum

    ''' <summary>
    ''' The CALLBACK_ values tell the driver how to read dwCallback. They may be combined by Or with
    ''' the WAVE_ option bits and are passed to the open functions as the Integer dwFlags.
    ''' </summary>
    <Flags()> _
    Public Enum WaveProcFlags
        CALLBACK_NULL = &H0            ' No callback is used.
        CALLBACK_FUNCTION = &H30000    ' dwCallback specifies a callback procedure address.
        CALLBACK_EVENT = &H50000       ' dwCallback specifies an event HANDLE.
        CALLBACK_WINDOW = &H10000      ' dwCallback specifies a window HANDLE.
        CALLBACK_THREAD = &H20000      ' dwCallback specifies a thread identifier.
        WAVE_FORMAT_QUERY = &H1
        WAVE_MAPPED = &H4
        WAVE_FORMAT_DIRECT = &H8
    End Enum

    ''' <summary>
    ''' With CALLBACK_FUNCTION the driver calls this from its own thread. The caller must hold a
    ''' reference to the delegate until the device is closed, because marshalling keeps it alive
    ''' only for the duration of the open call.
    ''' </summary>
    Public Delegate Sub DelegateWaveInProc(ByVal hWaveIn As IntPtr, ByVal msg As WIM_Messages, ByVal dwInstance As IntPtr, ByRef hdr As WAVEHDR, ByVal lParam As IntPtr)

    Public Delegate Sub DelegateWaveOutProc(ByVal hWaveOut As IntPtr, ByVal msg As WOM_Messages, ByVal dwInstance As IntPtr, ByRef hdr As WAVEHDR, ByVal lParam As IntPtr)

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveInStop(ByVal hWaveIn As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll")> _
    Public Function waveOutPause(ByVal hWaveOut As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveOutRestart(ByVal hWaveOut As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveInReset(ByVal hWaveIn As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveOutReset(ByVal hWaveOut As IntPtr) As MMRESULT
    End Function

    ''' <summary>
    ''' On success hWaveIn receives the device handle. deviceId is an enumeration index such as
    ''' GetWaveInDeviceIdByName returns.
    ''' </summary>
    <DllImport("winmm.dll")> _
    Public Function waveInOpen(ByRef hWaveIn As IntPtr, ByVal deviceId As Integer, ByRef wfx As WAVEFORMATEX, ByVal dwCallBack As DelegateWaveInProc, ByVal dwInstance As Integer, ByVal dwFlags As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveInPrepareHeader(ByVal hWaveIn As IntPtr, ByRef pwh As WAVEHDR, ByVal cbwh As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveInUnprepareHeader(ByVal hWaveIn As IntPtr, ByRef pwh As WAVEHDR, ByVal cbwh As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveInAddBuffer(ByVal hWaveIn As IntPtr, ByRef pwh As WAVEHDR, ByVal cbwh As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveInStart(ByVal hWaveIn As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveInClose(ByVal hWaveIn As IntPtr) As MMRESULT
    End Function

    ''' <summary>
    ''' Returns a plain Integer rather than MMRESULT, so callers compare it with 0 for success.
    ''' </summary>
    <DllImport("winmm.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveInGetDevCaps(ByVal index As Integer, ByRef pwic As WAVEINCAPS, ByVal cbwic As Integer) As Integer
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveInGetNumDevs() As Integer
    End Function

    <DllImport("winmm.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutPrepareHeader(ByVal hWaveOut As IntPtr, ByRef lpWaveOutHdr As WAVEHDR, ByVal uSize As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutUnprepareHeader(ByVal hWaveOut As IntPtr, ByRef pwh As WAVEHDR, ByVal cbwh As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutClose(ByVal hWaveOut As IntPtr) As MMRESULT
    End Function

    <DllImport("winmm.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutGetDevCaps(ByVal index As Integer, ByRef pwoc As WAVEOUTCAPS, ByVal cbwoc As Integer) As Integer
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Public Function waveOutGetNumDevs() As Integer
    End Function

    <DllImport("winmm.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutWrite(ByVal hWaveOut As IntPtr, ByRef pwh As WAVEHDR, ByVal cbwh As Integer) As MMRESULT
    End Function

    <DllImport("winmm.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function waveOutOpen(ByRef hWaveOut As IntPtr, ByVal uDeviceID As Integer, ByRef lpFormat As WAVEFORMATEX, ByVal dwCallBack As DelegateWaveOutProc, ByVal dwInstance As Integer, ByVal dwFlags As Integer) As MMRESULT
    End Function

    ''' <summary>
    ''' Reuses one caps structure, and each successful call overwrites its name. A device whose caps
    ''' query fails is skipped, so a list position matches the device id only when every query
    ''' succeeds. With no devices the loop never runs and the list is empty.
    ''' </summary>
    Public Function GetPlayBackNames() As List(Of String)
        Dim ret As New List(Of String)()
        Dim caps As New WAVEOUTCAPS()
        For i As Integer = 0 To waveOutGetNumDevs() - 1
            ' Fix of the enum yields 0, the no-error code, as an integer comparable with the
            ' Integer result.
            If waveOutGetDevCaps(i, caps, Marshal.SizeOf(GetType(WAVEOUTCAPS))) = Fix(MMRESULT.MMSYSERR_NOERROR) Then
                ret.Add(caps.szPname)
            End If
        Next


        Return ret
    End Function

    Public Function GetRecordingNames() As List(Of String)
        Dim ret As New List(Of String)()
        Dim caps As New WAVEINCAPS()
        For i As Integer = 0 To waveInGetNumDevs() - 1
            If waveInGetDevCaps(i, caps, Marshal.SizeOf(GetType(WAVEINCAPS))) = Fix(MMRESULT.MMSYSERR_NOERROR) Then
                ret.Add(caps.szPname)
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Returns the lowest id whose caps name equals Name, so of two identically named devices the
    ''' first wins. Devices whose caps query fails are skipped, and -1 means nothing matched.
    ''' </summary>
    Public Function GetWaveInDeviceIdByName(ByVal Name As String) As Integer
        Dim count As Integer = waveInGetNumDevs()
        Dim caps As New WAVEINCAPS()
        For i As Integer = 0 To count - 1
            If waveInGetDevCaps(i, caps, Marshal.SizeOf(GetType(WAVEINCAPS))) = 0 Then
                If caps.szPname = Name Then
                    Return i
                End If
            End If
        Next
        Return -1
        ' No such device.
    End Function


    Public Function GetWaveOutDeviceIdByName(ByVal Name As String) As Integer
        Dim count As Integer = waveOutGetNumDevs()
        Dim caps As WAVEOUTCAPS
        For i As Integer = 0 To count - 1
            If waveOutGetDevCaps(i, caps, Marshal.SizeOf(GetType(WAVEOUTCAPS))) = 0 Then
                If caps.szPname = Name Then
                    Return i
                End If
            End If
        Next
        Return -1
        ' No such device.
    End Function

    ''' <summary>
    ''' Decodes one mu-law byte. After complementing it, bits 0-3 are the mantissa, bits 4-6 the
    ''' exponent and bit 7 the sign, and the masks ignore the higher bits that Not sets. For
    ''' &amp;HFF: mantissa 0 and exponent 0 give t = 132, and the result is 0. For &amp;H00:
    ''' mantissa 15 gives 15*8+132 = 252, exponent 7 shifts it to 32256, and with the sign bit set
    ''' the result is 132-32256 = -32124.
    ''' </summary>
    Public Function MulawToLinear(ByVal Value As Integer) As Integer
        Dim t As Integer
        Value = Not Value
        t = ((Value And &HF) << 3) + &H84
        t = t << ((Value And &H70) >> 4)
        If (Value And &H80) > 0 Then
            Return (&H84 - t)
        Else
            Return (t - &H84)
        End If
    End Function

    ''' <summary>
    ''' Upper bounds of the eight mu-law segments for the biased magnitude. Each bound is twice the
    ''' previous one plus one, so every segment spans twice the range of the one before.
    ''' </summary>
    Private Segment() As Short = {&H3F, &H7F, &HFF, &H1FF, &H3FF, &H7FF, &HFFF, &H1FFF}

    ''' <summary>
    ''' Linear scan that returns the first index whose bound is at least Value, or Size when Value
    ''' exceeds them all. Position always equals I.
    ''' </summary>
    Private Function Search(ByVal Value As Integer, ByVal [Table] As Short(), ByVal Size As Integer) As Integer
        Dim I As Integer
        Dim Position As Integer = 0
        For I = 0 To Size - 1
            If Value <= [Table](Position) Then
                Return I
            End If
            Position += 1
        Next
        Return Size
    End Function

    ''' <summary>
    ''' Encodes one signed 16-bit linear sample as a mu-law byte, the inverse of the Integer
    ''' MulawToLinear. The result is complemented through Mask, and negative inputs skip the top
    ''' bit, so their sign bit ends up 0.
    ''' </summary>
    Public Function LinearToMuLaw(ByVal Value As Integer) As Byte
        Dim Mask As Integer = 0
        Dim SegmentationEnd As Integer = 0
        ' The arithmetic shift keeps the sign and reduces 16-bit input to 14 bits of magnitude.
        Value = CShort(Fix(Value >> 2))
        If Value < 0 Then
            Value = CShort(Fix(-Value))
            Mask = &H7F
        Else
            Mask = &HFF
        End If
        If Value > CInt(8159) Then
            Value = CShort(8159)
        End If
        ' Adds the 33 bias. For input 0: 0 >> 2 = 0, plus 33 gives 33, which falls in segment 0.
        Value += &H21
        SegmentationEnd = Search(Value, Segment, 8)
        ' The clip leaves at most 8159+33 = 8192, just past the last bound of 8191, so full-scale
        ' input lands here. For 32767: 32767 >> 2 = 8191, clipped to 8159, plus 33 gives 8192, and
        ' the result is &H7F Xor &HFF = &H80, which decodes to +32124.
        If SegmentationEnd >= 8 Then
            Return CByte(&H7F Xor Mask)
        Else
            ' Shift binds tighter than And, so this takes four mantissa bits below the segment's
            ' leading bit. For 33 in segment 0: (33 >> 1) And 15 = 0, and 0 Xor &HFF = &HFF, which
            ' decodes back to 0.
            Return CByte((SegmentationEnd << 4) Or (Value >> (SegmentationEnd + 1) And &HF)) Xor Mask
        End If
    End Function

    ''' <summary>
    ''' Expands one mu-law byte into one PCM frame of Channels*BitsPerSample/8 bytes. For example,
    ''' 100 bytes at 16-bit stereo give 400. Only 8 or 16 bits with 1 or 2 channels write samples,
    ''' and any other combination leaves the result zero-filled.
    ''' </summary>
    Public Function MulawToLinear(ByVal Bytes As Byte(), ByVal BitsPerSample As Integer, ByVal Channels As Integer) As Byte()
        Dim MulawSampleSize As Integer = Channels * BitsPerSample \ 8
        Dim Result As Byte() = New Byte(Bytes.Length * MulawSampleSize - 1) {}
        Dim OriginalIndex As Integer = 0
        Dim TargetIndex As Integer = 0
        While OriginalIndex < Bytes.Length
            ' Decoded values stay within ±32124, so the low two bytes of the Integer,
            ' little-endian on Windows, hold the whole 16-bit sample.
            Dim TempBytes As Byte() = BitConverter.GetBytes(MulawToLinear(Bytes(OriginalIndex)))
            Select Case BitsPerSample
                Case 8
                    ' 8-bit PCM is unsigned: the high byte of the 16-bit sample, offset by 128.
                    Select Case Channels
                        Case 1
                            ' Xor &H80 adds 128 to the signed high byte. For -32124 (&H8284) the
                            ' high byte &H82 becomes &H02.
                            Result(TargetIndex) = TempBytes(1) Xor &H80
                            Exit Select
                        Case 2
                            ' duplicar muestra
                            Result(TargetIndex) = TempBytes(1) Xor &H80
                            ' The right channel repeats the left value.
                            Result(TargetIndex + 1) = TempBytes(1) Xor &H80
                            Exit Select
                    End Select
                    Exit Select
                Case 16
                    Select Case Channels
                        Case 1
                            Result(TargetIndex) = TempBytes(0)
                            Result(TargetIndex + 1) = TempBytes(1)
                            Exit Select
                        Case 2
                            ' duplicar muestra
                            Result(TargetIndex) = TempBytes(0)
                            Result(TargetIndex + 1) = TempBytes(1)
                            Result(TargetIndex + 2) = TempBytes(0)
                            Result(TargetIndex + 3) = TempBytes(1)
                            Exit Select
                    End Select
                    Exit Select
            End Select
            ' Incrementar contadores en función del tamaño de muestra con que estemos trabajando
            OriginalIndex += 1
            ' Advancing by a whole frame keeps one frame per input byte.
            TargetIndex += MulawSampleSize
        End While
        Return Result
    End Function

    ''' <summary>
    ''' Produces one mu-law byte per input frame. A trailing partial frame is dropped: 10 bytes at
    ''' 16-bit stereo (4 bytes a frame) give 2 bytes. For stereo only the first sample of each frame
    ''' is encoded.
    ''' </summary>
    Public Function LinearToMuLaw(ByVal Bytes As Byte(), ByVal BitsPerSample As Integer, ByVal Channels As Integer) As Byte()
        Dim SampleSize As Integer = Channels * BitsPerSample \ 8
        Dim Result As Byte() = New Byte(Bytes.Length \ SampleSize - 1) {}
        Dim Index As Integer = 0
        For I As Integer = 0 To Result.Length - 1
            Select Case BitsPerSample
                Case 8
                    Select Case Channels
                        ' The unsigned 8-bit sample, less 128, becomes the high byte of a 16-bit one.
                        Case 1
                            ' For example, the byte 0 becomes -128 << 8 = -32768, the most
                            ' negative 16-bit value.
                            Result(I) = LinearToMuLaw((CInt(Bytes(Index)) - 128) << 8)
                            Index += 1
                            Exit Select
                        Case 2
                            Result(I) = LinearToMuLaw((CInt(Bytes(Index)) - 128) << 8)
                            Index += 2
                            Exit Select
                    End Select
                    Exit Select
                Case 16
                    Select Case Channels
                        Case 1
                            ' Reads the sample with the platform byte order, little-endian on
                            ' Windows, matching wave buffers.
                            Result(I) = LinearToMuLaw(BitConverter.ToInt16(Bytes, Index))
                            Index += 2
                            Exit Select
                        Case 2
                            Result(I) = LinearToMuLaw(BitConverter.ToInt16(Bytes, Index))
                            ' Skips the second channel's two bytes.
                            Index += 4
                            Exit Select
                    End Select
                    Exit Select
            End Select
        Next
        Return Result
    End Function
End Module

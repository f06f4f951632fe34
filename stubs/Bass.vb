' Stand-in for the BASS audio library and its add-ons (Un4seen.Bass, Fx, Mix, Enc, Misc): the members
' this program calls. The device is silent: it runs 44100 steps a second with the clock; on each step a
' playing channel moves by its rate / 44100 frames (backwards when reversed), fires the position syncs
' it passes and stops at its end (a loop starts again). Sound is decoded for real: WAV here, MP3 by
' NLayer, OGG by NVorbis; a mixer hands what it plays to its encoder.

Namespace Global.Un4seen.Bass

    Public Delegate Sub SYNCPROC(ByVal handle As Integer, ByVal channel As Integer, ByVal data As Integer, ByVal user As IntPtr)

    <Flags()> Public Enum BASSFlag
        BASS_DEFAULT = 0
        BASS_SAMPLE_LOOP = 4
        BASS_SAMPLE_FLOAT = 256
        BASS_STREAM_DECODE = &H200000
        BASS_FX_FREESOURCE = &H10000
    End Enum

    Public Enum BASSActive
        BASS_ACTIVE_STOPPED = 0
        BASS_ACTIVE_PLAYING = 1
        BASS_ACTIVE_PAUSED = 3
    End Enum

    Public Enum BASSInit
        BASS_DEVICE_DEFAULT = 0
    End Enum

    Public Enum BASSAttribute
        BASS_ATTRIB_FREQ = 1
        BASS_ATTRIB_REVERSE_DIR = &H11000
    End Enum

    Public Enum BASSSync
        BASS_SYNC_POS = 0
    End Enum

    Public Enum BASSMode
        BASS_POS_BYTES = 0
    End Enum

    Public Enum BASSConfig
        BASS_CONFIG_FLOATDSP = 24
    End Enum

    Public Enum BASSFXType
        BASS_FX_BFX_DAMP = &H10008
    End Enum

    Public Class BASS_INFO
    End Class

    Public Class BassNet
        ''' <summary>There is nothing to register with: the stand-in needs no key.</summary>
        Public Shared Sub Registration(ByVal email As String, ByVal key As String)
        End Sub
    End Class

    ''' <summary>A stream, effect stream or mixer.</summary>
    Friend Class Chan
        Public Handle As Integer
        Public Data As Single()              ' interleaved samples, kept by decoding channels only
        Public Frames As Long, Chans As Integer, Rate As Integer, Bps As Integer
        Public Pos As Double, Dir As Integer = 1, Freq As Single
        Public Flags As BASSFlag, Playing As Boolean
        Public Src As Chan                   ' freed with this one (BASS_FX_FREESOURCE)
        Public Input As Chan, Mixer As Chan, IsMixer As Boolean
        Public Syncs As New Dictionary(Of Integer, KeyValuePair(Of Long, SYNCPROC))
        Public Damp As AddOn.Fx.BASS_BFX_DAMP
        Public Enc As Process

        Public Function AtEnd() As Boolean
            Return If(Dir > 0, Pos >= Frames, Pos <= 0)
        End Function
        Public Function Block() As Integer
            Return Chans * Bps
        End Function
    End Class

    Public Class Bass
        Friend Shared ReadOnly Channels As New Dictionary(Of Integer, Chan)
        Private Shared ReadOnly Clock As Stopwatch = Stopwatch.StartNew()
        Private Shared NextHandle As Integer = 1
        Private Shared StepsDone As Long
        Private Shared Updating As Boolean
        Private Shared LastError As Integer

        ''' <summary>Runs the device up to now: every playing channel takes the steps that have passed.</summary>
        Private Shared Sub Update()
            If Updating Then Return
            Updating = True
            Try
                Dim due As Long = CLng(Clock.Elapsed.TotalSeconds * 44100)
                Dim steps As Long = due - StepsDone
                StepsDone = due
                For Each c In Channels.Values.Where(Function(x) x.Playing).ToList()
                    Dim played As New List(Of Single)
                    For i As Long = 1 To steps
                        If Not c.Playing Then Exit For
                        If Not c.IsMixer Then
                            Pull(c, 44100)
                        ElseIf c.Input Is Nothing OrElse c.Input.AtEnd() Then
                            c.Playing = False
                        Else
                            Dim s As Single = Pull(c.Input, c.Rate)
                            ' The DAMP effect is applied only here, to a mixer's output, so on any
                            ' other channel it changes nothing. BASS runs an effect on whatever
                            ' channel it is set on.
                            If c.Damp IsNot Nothing Then s = c.Damp.Apply(s)
                            For k = 1 To c.Chans : played.Add(s) : Next
                        End If
                    Next
                    If c.Enc IsNot Nothing AndAlso played.Count > 0 Then AddOn.Enc.BassEnc.Feed(c, played)
                Next
            Finally
                Updating = False
            End Try
        End Sub

        ''' <summary>One step of a channel: its sample (channels averaged), then its position moves on.</summary>
        Private Shared Function Pull(ByVal c As Chan, ByVal outRate As Integer) As Single
            If c.AtEnd() Then
                If (c.Flags And BASSFlag.BASS_SAMPLE_LOOP) = 0 Then c.Playing = False : Return 0
                c.Pos = 0
            End If
            Dim s As Single = 0
            If c.Data IsNot Nothing Then
                Dim i As Long = If(c.Dir > 0, CLng(Math.Floor(c.Pos)), CLng(Math.Ceiling(c.Pos)) - 1)
                For k = 0 To c.Chans - 1 : s += c.Data(CInt(i * c.Chans + k)) : Next
                s /= c.Chans
            End If
            Dim old As Double = c.Pos
            c.Pos += c.Dir * If(c.Freq > 0, c.Freq, c.Rate) / outRate
            For Each kv In c.Syncs.ToList()
                Dim p As Double = kv.Value.Key / c.Block()
                ' Every sync is handled as a position sync, and its callback gets 0 as data and
                ' IntPtr.Zero for the user value. BASS passes on the user value given to
                ' BASS_ChannelSetSync.
                If (old < p AndAlso c.Pos >= p) OrElse (old > p AndAlso c.Pos <= p) Then kv.Value.Value.Invoke(kv.Key, c.Handle, 0, IntPtr.Zero)
            Next
            Return s
        End Function

        Friend Shared Function GetChan(ByVal handle As Integer) As Chan
            Update()
            Dim c As Chan = Nothing
            LastError = If(Channels.TryGetValue(handle, c), 0, 5)
            Return c
        End Function

        Friend Shared Function Add(ByVal c As Chan) As Integer
            c.Handle = NextHandle
            NextHandle += 1
            Channels(c.Handle) = c
            Return c.Handle
        End Function

        ''' <summary>Decodes WAV, OGG or MP3 bytes to interleaved samples; Nothing when they are none of these.</summary>
        Friend Shared Function Decode(ByVal b As Byte()) As Chan
            Dim c As New Chan With {.Bps = 4}
            Dim tag As String = If(b.Length >= 4, System.Text.Encoding.ASCII.GetString(b, 0, 4), "")
            Try
                If tag = "RIFF" Then
                    Dim fmt, bits, at, size As Integer
                    Dim i As Integer = 12
                    Do While i + 8 <= b.Length
                        Dim id As String = System.Text.Encoding.ASCII.GetString(b, i, 4)
                        Dim n As Integer = BitConverter.ToInt32(b, i + 4)
                        If id = "fmt " Then
                            fmt = BitConverter.ToInt16(b, i + 8) : c.Chans = BitConverter.ToInt16(b, i + 10)
                            c.Rate = BitConverter.ToInt32(b, i + 12) : bits = BitConverter.ToInt16(b, i + 22)
                        ElseIf id = "data" Then
                            at = i + 8 : size = Math.Min(n, b.Length - at)
                            Exit Do
                        End If
                        i += 8 + n + (n And 1)
                    Loop
                    Dim w As Integer = bits \ 8
                    ReDim c.Data(size \ w - 1)
                    For k = 0 To c.Data.Length - 1
                        Dim p As Integer = at + k * w
                        Select Case bits
                            Case 8 : c.Data(k) = (b(p) - 128) / 128.0F
                            Case 16 : c.Data(k) = BitConverter.ToInt16(b, p) / 32768.0F
                            Case 24 : c.Data(k) = ((CInt(b(p)) << 8 Or CInt(b(p + 1)) << 16 Or CInt(b(p + 2)) << 24) >> 8) / 8388608.0F
                            Case Else : c.Data(k) = If(fmt = 3, BitConverter.ToSingle(b, p), BitConverter.ToInt32(b, p) / 2147483648.0F)
                        End Select
                    Next
                Else
                    Dim read As Func(Of Single(), Integer)
                    If tag = "OggS" Then
                        Dim v As New NVorbis.VorbisReader(New IO.MemoryStream(b), True)
                        c.Chans = v.Channels : c.Rate = v.SampleRate
                        read = Function(buf) v.ReadSamples(buf, 0, buf.Length)
                    Else
                        Dim m As New NLayer.MpegFile(New IO.MemoryStream(b))
                        c.Chans = m.Channels : c.Rate = m.SampleRate
                        read = Function(buf) m.ReadSamples(buf, 0, buf.Length)
                    End If
                    Dim all As New List(Of Single), chunk(65535) As Single, got As Integer
                    Do
                        got = read(chunk)
                        all.AddRange(chunk.Take(got))
                    Loop While got > 0
                    c.Data = all.ToArray()
                End If
            Catch
                Return Nothing
            End Try
            If c.Chans <= 0 OrElse c.Rate <= 0 OrElse c.Data.Length = 0 Then Return Nothing
            c.Frames = c.Data.Length \ c.Chans
            Return c
        End Function

        Private Shared Function Create(ByVal b As Byte(), ByVal flags As BASSFlag) As Integer
            Dim c As Chan = Decode(b)
            If c Is Nothing Then LastError = 41 : Return 0
            c.Flags = flags
            If (flags And BASSFlag.BASS_SAMPLE_FLOAT) = 0 Then c.Bps = 2
            If (flags And BASSFlag.BASS_STREAM_DECODE) = 0 Then c.Data = Nothing ' a played stream needs only its length
            Return Add(c)
        End Function

        Public Shared Function BASS_Init(ByVal device As Integer, ByVal freq As Integer, ByVal flags As BASSInit, ByVal win As IntPtr) As Boolean
            ' Always succeeds and opens no device, whatever the arguments. BASS returns False when
            ' initialising fails, for example when it is already initialised.
            Return True
        End Function
        Public Shared Function BASS_StreamCreateFile(ByVal memory As IntPtr, ByVal offset As Long, ByVal length As Long, ByVal flags As BASSFlag) As Integer
            Dim b(CInt(length) - 1) As Byte
            Runtime.InteropServices.Marshal.Copy(New IntPtr(memory.ToInt64() + offset), b, 0, b.Length)
            Return Create(b, flags)
        End Function
        Public Shared Function BASS_StreamCreateFile(ByVal file As String, ByVal offset As Long, ByVal length As Long, ByVal flags As BASSFlag) As Integer
            Dim b As Byte()
            Try
                ' offset and length are ignored and the whole file is read. In BASS they select a
                ' part of the file.
                b = IO.File.ReadAllBytes(file)
            Catch
                LastError = 2
                Return 0
            End Try
            Return Create(b, flags)
        End Function
        Public Shared Function BASS_ChannelPlay(ByVal handle As Integer, ByVal restart As Boolean) As Boolean
            Dim c As Chan = GetChan(handle)
            If c Is Nothing OrElse (c.Flags And BASSFlag.BASS_STREAM_DECODE) <> 0 Then Return False
            If restart OrElse (Not c.IsMixer AndAlso c.AtEnd()) Then c.Pos = 0 ' an ended stream plays again from its start
            c.Playing = True
            Return True
        End Function
        Public Shared Function BASS_ChannelStop(ByVal handle As Integer) As Boolean
            Dim c As Chan = GetChan(handle)
            If c Is Nothing Then Return False
            c.Playing = False
            Return True
        End Function
        ''' <summary>A channel in a mixer plays while its mixer does; another decoding channel until its end.</summary>
        Public Shared Function BASS_ChannelIsActive(ByVal handle As Integer) As BASSActive
            Dim c As Chan = GetChan(handle)
            If c Is Nothing Then Return BASSActive.BASS_ACTIVE_STOPPED
            Dim playing As Boolean = c.Playing
            If c.Mixer IsNot Nothing Then
                playing = c.Mixer.Playing AndAlso Not c.AtEnd()
            ElseIf (c.Flags And BASSFlag.BASS_STREAM_DECODE) <> 0 Then
                playing = Not c.AtEnd()
            End If
            Return If(playing, BASSActive.BASS_ACTIVE_PLAYING, BASSActive.BASS_ACTIVE_STOPPED)
        End Function
        Public Shared Function BASS_ChannelGetLength(ByVal handle As Integer) As Long
            Dim c As Chan = GetChan(handle)
            Return If(c Is Nothing, -1, c.Frames * c.Block())
        End Function
        Public Shared Function BASS_ChannelGetPosition(ByVal handle As Integer) As Long
            Dim c As Chan = GetChan(handle)
            Return If(c Is Nothing, -1, CLng(Math.Floor(c.Pos)) * c.Block())
        End Function
        Public Shared Function BASS_ChannelGetPosition(ByVal handle As Integer, ByVal mode As BASSMode) As Long
            Return BASS_ChannelGetPosition(handle)
        End Function
        ''' <summary>Moves a stream to a byte position; a mixer has no position of its own to move.</summary>
        Public Shared Function BASS_ChannelSetPosition(ByVal handle As Integer, ByVal pos As Long) As Boolean
            Dim c As Chan = GetChan(handle)
            If c Is Nothing OrElse pos < 0 OrElse pos > c.Frames * c.Block() Then Return False
            If Not c.IsMixer Then c.Pos = pos \ c.Block()
            Return True
        End Function
        Public Shared Function BASS_ChannelSetPosition(ByVal handle As Integer, ByVal seconds As Double) As Boolean
            Return BASS_ChannelSetPosition(handle, BASS_ChannelSeconds2Bytes(handle, seconds))
        End Function
        Public Shared Function BASS_ChannelBytes2Seconds(ByVal handle As Integer, ByVal pos As Long) As Double
            Dim c As Chan = GetChan(handle)
            Return If(c Is Nothing, -1, pos / CDbl(c.Rate * c.Block()))
        End Function
        Public Shared Function BASS_ChannelSeconds2Bytes(ByVal handle As Integer, ByVal seconds As Double) As Long
            Dim c As Chan = GetChan(handle)
            Return If(c Is Nothing, -1, CLng(seconds * c.Rate) * c.Block())
        End Function
        ''' <summary>FREQ: the rate the channel is read at (0 = its own); REVERSE_DIR: -1 backwards, 1 forwards.</summary>
        Public Shared Function BASS_ChannelSetAttribute(ByVal handle As Integer, ByVal attrib As BASSAttribute, ByVal value As Single) As Boolean
            Dim c As Chan = GetChan(handle)
            If c Is Nothing Then Return False
            If attrib = BASSAttribute.BASS_ATTRIB_FREQ Then
                c.Freq = value
            Else
                c.Dir = If(value < 0, -1, 1)
                If c.AtEnd() Then c.Pos = If(c.Dir > 0, 0, c.Frames) ' at its end that way: from the other end
            End If
            Return True
        End Function
        Public Shared Function BASS_ChannelSetSync(ByVal handle As Integer, ByVal type As BASSSync, ByVal param As Long, ByVal proc As SYNCPROC, ByVal user As IntPtr) As Integer
            Dim c As Chan = GetChan(handle)
            If c Is Nothing Then Return 0
            Dim id As Integer = NextHandle
            NextHandle += 1
            c.Syncs(id) = New KeyValuePair(Of Long, SYNCPROC)(param, proc)
            Return id
        End Function
        Public Shared Function BASS_ChannelRemoveSync(ByVal handle As Integer, ByVal sync As Integer) As Boolean
            Dim c As Chan = GetChan(handle)
            Return c IsNot Nothing AndAlso c.Syncs.Remove(sync)
        End Function
        ''' <summary>Brings the channel up to the clock now.</summary>
        Public Shared Function BASS_ChannelUpdate(ByVal handle As Integer, ByVal length As Integer) As Boolean
            Return GetChan(handle) IsNot Nothing
        End Function
        Public Shared Function BASS_ChannelSetFX(ByVal handle As Integer, ByVal type As BASSFXType, ByVal priority As Integer) As Integer
            Dim c As Chan = GetChan(handle)
            If c Is Nothing Then Return 0
            ' type and priority are ignored, and the channel handle itself is returned as the
            ' effect's handle. BASS returns a separate handle for each effect.
            c.Damp = New AddOn.Fx.BASS_BFX_DAMP
            Return handle
        End Function
        Public Shared Function BASS_FXGetParameters(ByVal handle As Integer, ByVal par As Object) As Boolean
            Dim c As Chan = GetChan(handle)
            If c Is Nothing OrElse c.Damp Is Nothing Then Return False
            c.Damp.CopyTo(par)
            Return True
        End Function
        Public Shared Function BASS_FXSetParameters(ByVal handle As Integer, ByVal par As Object) As Boolean
            Dim c As Chan = GetChan(handle)
            If c Is Nothing OrElse c.Damp Is Nothing Then Return False
            CType(par, AddOn.Fx.BASS_BFX_DAMP).CopyTo(c.Damp)
            Return True
        End Function
        ''' <summary>Frees a channel, and with BASS_FX_FREESOURCE the channels below it.</summary>
        Public Shared Function BASS_StreamFree(ByVal handle As Integer) As Boolean
            Dim c As Chan = GetChan(handle)
            If c Is Nothing Then Return False
            Channels.Remove(handle)
            If c.Src IsNot Nothing AndAlso (c.Flags And BASSFlag.BASS_FX_FREESOURCE) <> 0 Then BASS_StreamFree(c.Src.Handle)
            Return True
        End Function
        ''' <summary>The stand-in mixes and runs its effects in floating point always.</summary>
        Public Shared Function BASS_SetConfig(ByVal opt As BASSConfig, ByVal value As Boolean) As Boolean
            Return True
        End Function
        Public Shared Function BASS_GetInfo(ByVal info As BASS_INFO) As Boolean
            ' info is left untouched. BASS fills it with the device's details.
            Return True
        End Function
        ''' <summary>No plugins: the decoders are built in.</summary>
        Public Shared Function BASS_PluginFree(ByVal handle As Integer) As Boolean
            Return True
        End Function
        Public Shared Function BASS_ErrorGetCode() As Integer
            Return LastError
        End Function
    End Class

    ''' <summary>Raises Tick every interval on the thread that made it (a Windows Forms timer).</summary>
    Public Class BASSTimer
        Implements IDisposable
        Private WithEvents T As Timer
        Public Event Tick As EventHandler
        Public Sub New(ByVal interval As Integer)
            T = New Timer With {.Interval = interval}
        End Sub
        Private Sub T_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles T.Tick
            RaiseEvent Tick(Me, e)
        End Sub
        Public Sub Start()
            T.Start()
        End Sub
        Public Sub [Stop]()
            T.Stop()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            T.Dispose()
        End Sub
    End Class

    Public Class Utils
        ''' <summary>"MMSSF": minutes and seconds with tenths, "01:05.3".</summary>
        Public Shared Function FixTimespan(ByVal seconds As Double, ByVal format As String) As String
            ' format is ignored: every call gives minutes, seconds and tenths, and minutes are not
            ' wrapped into hours. Bass.Net lays the text out according to the format.
            If seconds < 0 Then Return "-" & FixTimespan(-seconds, format)
            Dim tenths As Long = CLng(Math.Floor(seconds * 10 + 0.000001))
            Return String.Format("{0:00}:{1:00}.{2}", tenths \ 600, tenths \ 10 Mod 60, tenths Mod 10)
        End Function
    End Class

End Namespace

Namespace Global.Un4seen.Bass.AddOn.Fx
    Public Class BassFx
        ''' <summary>A stream reading the channel's samples at the rate its FREQ attribute sets.</summary>
        Public Shared Function BASS_FX_TempoCreate(ByVal channel As Integer, ByVal flags As BASSFlag) As Integer
            ' The source need not be a decoding channel here, while BASS_FX fails for one that is
            ' not. Only the FREQ rate is emulated, not tempo or pitch.
            Dim s As Chan = Bass.GetChan(channel)
            If s Is Nothing Then Return 0
            Return Bass.Add(New Chan With {.Data = s.Data, .Frames = s.Frames, .Chans = s.Chans, .Rate = s.Rate, .Bps = s.Bps, .Flags = flags, .Src = s})
        End Function
        ''' <summary>Like TempoCreate, reading the channel backwards from its end until REVERSE_DIR turns it.</summary>
        Public Shared Function BASS_FX_ReverseCreate(ByVal channel As Integer, ByVal decodeBlock As Single, ByVal flags As BASSFlag) As Integer
            ' decodeBlock is ignored. BASS_FX uses it as the length of the blocks it decodes.
            Dim h As Integer = BASS_FX_TempoCreate(channel, flags)
            If h <> 0 Then Bass.Channels(h).Dir = -1 : Bass.Channels(h).Pos = Bass.Channels(h).Frames
            Return h
        End Function
    End Class

    ''' <summary>
    ''' Dynamic amplification: the gain rises by Rate each sample while the sound is above Quiet and
    ''' below Target, and falls at once to keep the sound at Target.
    ''' </summary>
    Public Class BASS_BFX_DAMP
        Public fTarget As Single = 1, fQuiet As Single = 0, fRate As Single = 0, fGain As Single = 1
        Public Sub Preset_Medium()
            fTarget = 0.9F : fQuiet = 0.05F : fRate = 0.00002F : fGain = 1
        End Sub
        Friend Sub CopyTo(ByVal o As BASS_BFX_DAMP)
            o.fTarget = fTarget : o.fQuiet = fQuiet : o.fRate = fRate : o.fGain = fGain
        End Sub
        Friend Function Apply(ByVal s As Single) As Single
            Dim a As Single = Math.Abs(s)
            If a > fQuiet Then fGain = If(a * fGain > fTarget, fTarget / a, fGain + fRate)
            Return s * fGain
        End Function
    End Class
End Namespace

Namespace Global.Un4seen.Bass.AddOn.Mix
    Public Class BassMix
        Public Shared Function BASS_Mixer_StreamCreate(ByVal freq As Integer, ByVal chans As Integer, ByVal flags As BASSFlag) As Integer
            ' Bps is 4 even without BASS_SAMPLE_FLOAT. A BASS mixer made without that flag gives
            ' 16-bit samples.
            Return Bass.Add(New Chan With {.IsMixer = True, .Rate = freq, .Chans = chans, .Bps = 4, .Flags = flags})
        End Function
        ''' <summary>The mixer plays the channel: its samples, down to the mixer's rate and channels, until its end.</summary>
        Public Shared Function BASS_Mixer_StreamAddChannel(ByVal handle As Integer, ByVal channel As Integer, ByVal flags As BASSFlag) As Boolean
            Dim m As Chan = Bass.GetChan(handle), c As Chan = Bass.GetChan(channel)
            If m Is Nothing OrElse c Is Nothing Then Return False
            ' A mixer holds one input, and adding another replaces it, and flags are ignored.
            ' BASSmix mixes every channel added.
            m.Input = c
            c.Mixer = m
            Return True
        End Function
    End Class
End Namespace

Namespace Global.Un4seen.Bass.AddOn.Enc
    Public Delegate Sub ENCODEPROC(ByVal handle As Integer, ByVal channel As Integer, ByVal buffer As IntPtr, ByVal length As Integer, ByVal user As IntPtr)

    <Flags()> Public Enum BASSEncode
        BASS_ENCODE_FP_32BIT = 6
    End Enum

    Public Class BassEnc
        ''' <summary>
        ''' Runs the command line (its program looked for in the program's folder) and writes to its
        ''' input a WAV header and then, as the channel plays, its samples as 32-bit integers.
        ''' </summary>
        Public Shared Function BASS_Encode_Start(ByVal handle As Integer, ByVal cmdline As String, ByVal flags As BASSEncode, ByVal proc As ENCODEPROC, ByVal user As IntPtr, ByVal limit As Integer) As Integer
            Dim c As Chan = Bass.GetChan(handle)
            If c Is Nothing Then Return 0
            Dim exe As String = cmdline.Split(" "c)(0)
            ' The program is looked for next to this assembly, and backslashes in its arguments
            ' become forward slashes. BASSenc hands the command line on unchanged. proc, user and
            ' limit are ignored, so no encoded data ever reaches a callback.
            Dim info As New ProcessStartInfo(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(BassEnc).Assembly.Location), exe), cmdline.Substring(exe.Length).Trim().Replace("\", "/")) With {.UseShellExecute = False, .RedirectStandardInput = True}
            Try
                c.Enc = Process.Start(info)
            Catch
                Return 0
            End Try
            Dim w As New IO.BinaryWriter(c.Enc.StandardInput.BaseStream)
            w.Write(System.Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(-1) : w.Write(System.Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(c.Chans)) : w.Write(c.Rate) : w.Write(c.Rate * c.Chans * 4)
            w.Write(CShort(c.Chans * 4)) : w.Write(CShort(32)) : w.Write(System.Text.Encoding.ASCII.GetBytes("data")) : w.Write(-1)
            w.Flush()
            Return handle
        End Function
        Friend Shared Sub Feed(ByVal c As Chan, ByVal played As List(Of Single))
            Dim b(played.Count * 4 - 1) As Byte
            For i = 0 To played.Count - 1
                BitConverter.GetBytes(CInt(Math.Max(-1, Math.Min(1, played(i))) * Integer.MaxValue)).CopyTo(b, i * 4)
            Next
            Try
                c.Enc.StandardInput.BaseStream.Write(b, 0, b.Length)
            Catch
            End Try
        End Sub
        ''' <summary>Ends the encoder's input and waits for it to finish its file.</summary>
        Public Shared Function BASS_Encode_Stop(ByVal handle As Integer) As Boolean
            Dim c As Chan = Bass.GetChan(handle)
            If c Is Nothing OrElse c.Enc Is Nothing Then Return False
            Try
                c.Enc.StandardInput.Close()
            Catch
            End Try
            c.Enc.WaitForExit()
            c.Enc = Nothing
            Return True
        End Function
        ''' <summary>Stops every encoder still running.</summary>
        Public Shared Sub FreeMe()
            For Each c In Bass.Channels.Values.Where(Function(x) x.Enc IsNot Nothing).ToList()
                BASS_Encode_Stop(c.Handle)
            Next
        End Sub
    End Class
End Namespace

Namespace Global.Un4seen.Bass.Misc
    Public Delegate Sub WAVEFORMPROC(ByVal framesDone As Integer, ByVal framesTotal As Integer, ByVal elapsedTime As TimeSpan, ByVal finished As Boolean)

    ''' <summary>The program makes one and uses it for nothing.</summary>
    Public Class EncoderWAV
        Public Sub New(ByVal channel As Integer)
        End Sub
    End Class

    ''' <summary>
    ''' The waveform of a sound file: one peak per frame of FrameResolution seconds, rendered from the
    ''' decoded file, drawn with named byte-position markers.
    ''' </summary>
    Public Class WaveForm
        Public Enum WAVEFORMDRAWTYPE
            Mono = 1
        End Enum
        <Flags()> Public Enum MARKERDRAWTYPE
            Line = 1
            Name = 2
        End Enum

        Public Class WaveBuffer
            Public marker As New Dictionary(Of String, Long)
        End Class

        Public FrameResolution As Single
        Public CallbackFrequency As Integer
        Public ColorBackground As Color
        Public ColorLeft As Color
        Public ColorRight As Color
        Public ColorLeftEnvelope As Color
        Public ColorRightEnvelope As Color
        Public ColorMarker As Color
        Public DrawWaveForm As WAVEFORMDRAWTYPE
        Public DrawMarker As MARKERDRAWTYPE
        Public Wave As New WaveBuffer

        Private ReadOnly _file As String, _proc As WAVEFORMPROC, _win As Control
        Private _peaks As Single(), _perFrame As Integer, _block As Integer
        Private _thread As Threading.Thread, _stop As Boolean

        Public Sub New(ByVal fileName As String, ByVal proc As WAVEFORMPROC, ByVal win As Control)
            _file = fileName : _proc = proc : _win = win
        End Sub
        ''' <summary>There is no cache format of its own: the file it caches is rendered instead, now.</summary>
        Public Function WaveFormLoadFromFile(ByVal fileName As String) As Boolean
            Return RenderStart(False, BASSFlag.BASS_SAMPLE_FLOAT)
        End Function
        Public Function RenderStart(ByVal background As Boolean, ByVal flags As BASSFlag) As Boolean
            Dim c As Chan = Bass.Decode(IO.File.ReadAllBytes(_file))
            If c Is Nothing Then Return False
            _perFrame = Math.Max(1, CInt(c.Rate * FrameResolution))
            If _block = 0 Then _block = c.Block()
            _peaks = New Single(CInt((c.Frames - 1) \ _perFrame)) {}
            _stop = False
            _thread = New Threading.Thread(Sub() Render(c)) With {.IsBackground = True}
            If background Then _thread.Start() Else Render(c)
            Return True
        End Function
        Private Sub Render(ByVal c As Chan)
            Dim started As DateTime = DateTime.Now
            For f = 0 To _peaks.Length - 1
                If _stop Then Return
                Dim top As Long = Math.Min(c.Data.Length, (f + 1L) * _perFrame * c.Chans)
                For i As Long = f * CLng(_perFrame) * c.Chans To top - 1
                    _peaks(f) = Math.Max(_peaks(f), Math.Abs(c.Data(CInt(i))))
                Next
                If (f + 1) Mod Math.Max(1, CallbackFrequency) = 0 Then Report(f + 1, DateTime.Now - started, False)
            Next
            Report(_peaks.Length, DateTime.Now - started, True)
        End Sub
        ''' <summary>Calls back on the window's thread.</summary>
        Private Sub Report(ByVal done As Integer, ByVal elapsed As TimeSpan, ByVal finished As Boolean)
            If Not _win.InvokeRequired Then _proc(done, _peaks.Length, elapsed, finished) : Return
            Try
                _win.BeginInvoke(_proc, done, _peaks.Length, elapsed, finished)
            Catch
            End Try
        End Sub
        Public Sub RenderStop()
            _stop = True
            If _thread.IsAlive Then _thread.Join()
        End Sub
        Public ReadOnly Property IsRenderingInProgress() As Boolean
            Get
                Return _thread IsNot Nothing AndAlso _thread.IsAlive
            End Get
        End Property
        ''' <summary>Marker and click positions are given in the bytes of this channel from now on.</summary>
        Public Sub SyncPlayback(ByVal channel As Integer)
            Dim c As Chan = Bass.GetChan(channel)
            If c IsNot Nothing Then _block = c.Block()
        End Sub
        ''' <summary>The peaks of frames frameStart to frameEnd (-1: all) over the width, mirrored about the middle, with the markers.</summary>
        Public Function CreateBitmap(ByVal width As Integer, ByVal height As Integer, ByVal frameStart As Integer, ByVal frameEnd As Integer, ByVal highQuality As Boolean) As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, width), Math.Max(1, height))
            Using g As Graphics = Graphics.FromImage(bmp), left As New Pen(ColorLeft), right As New Pen(ColorRight), le As New SolidBrush(ColorLeftEnvelope), re As New SolidBrush(ColorRightEnvelope), mk As New Pen(ColorMarker), mb As New SolidBrush(ColorMarker)
                g.Clear(ColorBackground)
                If _peaks Is Nothing Then Return bmp
                If highQuality Then g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                If frameStart < 0 Then frameStart = 0
                If frameEnd < 0 Then frameEnd = _peaks.Length - 1
                Dim span As Integer = frameEnd - frameStart + 1, mid As Integer = height \ 2
                For x = 0 To width - 1
                    Dim a As Integer = frameStart + CInt(Math.Floor(x * CDbl(span) / width))
                    Dim peak As Single = 0
                    For f = a To Math.Max(a, frameStart + CInt(Math.Floor((x + 1) * CDbl(span) / width)) - 1)
                        If f < _peaks.Length Then peak = Math.Max(peak, _peaks(f))
                    Next
                    Dim y As Integer = CInt(Math.Min(1, peak) * (mid - 1))
                    g.DrawLine(left, x, mid - y, x, mid)
                    g.DrawLine(right, x, mid, x, mid + y)
                    g.FillRectangle(le, x, mid - y, 1, 1)
                    g.FillRectangle(re, x, mid + y, 1, 1)
                Next
                For Each m In Wave.marker
                    Dim x As Integer = CInt((m.Value / CDbl(_block * _perFrame) - frameStart) * width / span)
                    If (DrawMarker And MARKERDRAWTYPE.Line) <> 0 Then g.DrawLine(mk, x, 0, x, height - 1)
                    If (DrawMarker And MARKERDRAWTYPE.Name) <> 0 Then g.DrawString(m.Key, _win.Font, mb, x + 1, 1)
                Next
            End Using
            Return bmp
        End Function
        Public Function GetBytePositionFromX(ByVal x As Integer, ByVal graphicsWidth As Integer, ByVal frameStart As Integer, ByVal frameEnd As Integer) As Long
            If _peaks Is Nothing Then Return 0
            If frameStart < 0 Then frameStart = 0
            If frameEnd < 0 Then frameEnd = _peaks.Length - 1
            x = Math.Max(0, Math.Min(graphicsWidth, x))
            Return CLng((frameStart + x * CDbl(frameEnd - frameStart + 1) / graphicsWidth) * _perFrame) * _block
        End Function
        Public Function AddMarker(ByVal name As String, ByVal position As Long) As Boolean
            Wave.marker(name) = position
            Return True
        End Function
        Public Function GetMarker(ByVal name As String) As Long
            Return If(Wave.marker.ContainsKey(name), Wave.marker(name), -1)
        End Function
        Public Function RemoveMarker(ByVal name As String) As Boolean
            Return Wave.marker.Remove(name)
        End Function
        Public Sub ClearAllMarker()
            Wave.marker.Clear()
        End Sub
    End Class
End Namespace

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
            If restart Then c.Pos = 0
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
            Return 0
        End Function
        Public Shared Function BASS_ChannelGetPosition(ByVal handle As Integer) As Long
            Return 0
        End Function
        Public Shared Function BASS_ChannelGetPosition(ByVal handle As Integer, ByVal mode As BASSMode) As Long
            Return 0
        End Function
        Public Shared Function BASS_ChannelSetPosition(ByVal handle As Integer, ByVal pos As Long) As Boolean
            Return False
        End Function
        Public Shared Function BASS_ChannelSetPosition(ByVal handle As Integer, ByVal seconds As Double) As Boolean
            Return False
        End Function
        Public Shared Function BASS_ChannelBytes2Seconds(ByVal handle As Integer, ByVal pos As Long) As Double
            Return 0
        End Function
        Public Shared Function BASS_ChannelSeconds2Bytes(ByVal handle As Integer, ByVal seconds As Double) As Long
            Return 0
        End Function
        Public Shared Function BASS_ChannelSetAttribute(ByVal handle As Integer, ByVal attrib As BASSAttribute, ByVal value As Single) As Boolean
            Return False
        End Function
        Public Shared Function BASS_ChannelSetSync(ByVal handle As Integer, ByVal type As BASSSync, ByVal param As Long, ByVal proc As SYNCPROC, ByVal user As IntPtr) As Integer
            Return 0
        End Function
        Public Shared Function BASS_ChannelRemoveSync(ByVal handle As Integer, ByVal sync As Integer) As Boolean
            Return False
        End Function
        Public Shared Function BASS_ChannelUpdate(ByVal handle As Integer, ByVal length As Integer) As Boolean
            Return False
        End Function
        Public Shared Function BASS_ChannelSetFX(ByVal handle As Integer, ByVal type As BASSFXType, ByVal priority As Integer) As Integer
            Return 0
        End Function
        Public Shared Function BASS_FXGetParameters(ByVal handle As Integer, ByVal par As Object) As Boolean
            Return False
        End Function
        Public Shared Function BASS_FXSetParameters(ByVal handle As Integer, ByVal par As Object) As Boolean
            Return False
        End Function
        Public Shared Function BASS_StreamFree(ByVal handle As Integer) As Boolean
            Return False
        End Function
        Public Shared Function BASS_SetConfig(ByVal opt As BASSConfig, ByVal value As Boolean) As Boolean
            Return False
        End Function
        Public Shared Function BASS_GetInfo(ByVal info As BASS_INFO) As Boolean
            Return False
        End Function
        Public Shared Function BASS_PluginFree(ByVal handle As Integer) As Boolean
            Return False
        End Function
        Public Shared Function BASS_ErrorGetCode() As Integer
            Return 0
        End Function
    End Class

    Public Class BASSTimer
        Implements IDisposable
        Public Event Tick As EventHandler
        Public Sub New(ByVal interval As Integer)
        End Sub
        Public Sub Start()
        End Sub
        Public Sub [Stop]()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Utils
        Public Shared Function FixTimespan(ByVal seconds As Double, ByVal format As String) As String
            Return ""
        End Function
    End Class

End Namespace

Namespace Global.Un4seen.Bass.AddOn.Fx
    Public Class BassFx
        Public Shared Function BASS_FX_TempoCreate(ByVal channel As Integer, ByVal flags As BASSFlag) As Integer
            Return 0
        End Function
        Public Shared Function BASS_FX_ReverseCreate(ByVal channel As Integer, ByVal decodeBlock As Single, ByVal flags As BASSFlag) As Integer
            Return 0
        End Function
    End Class

    Public Class BASS_BFX_DAMP
        Public Sub Preset_Medium()
        End Sub
        Friend Function Apply(ByVal s As Single) As Single
            Return s
        End Function
    End Class
End Namespace

Namespace Global.Un4seen.Bass.AddOn.Mix
    Public Class BassMix
        Public Shared Function BASS_Mixer_StreamCreate(ByVal freq As Integer, ByVal chans As Integer, ByVal flags As BASSFlag) As Integer
            Return 0
        End Function
        Public Shared Function BASS_Mixer_StreamAddChannel(ByVal handle As Integer, ByVal channel As Integer, ByVal flags As BASSFlag) As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace Global.Un4seen.Bass.AddOn.Enc
    Public Delegate Sub ENCODEPROC(ByVal handle As Integer, ByVal channel As Integer, ByVal buffer As IntPtr, ByVal length As Integer, ByVal user As IntPtr)

    <Flags()> Public Enum BASSEncode
        BASS_ENCODE_DEFAULT = 0
        BASS_ENCODE_FP_32BIT = 6
    End Enum

    Public Class BassEnc
        Public Shared Function BASS_Encode_Start(ByVal handle As Integer, ByVal cmdline As String, ByVal flags As BASSEncode, ByVal proc As ENCODEPROC, ByVal user As IntPtr, ByVal limit As Integer) As Integer
            Return 0
        End Function
        Public Shared Function BASS_Encode_Stop(ByVal handle As Integer) As Boolean
            Return False
        End Function
        Public Shared Sub FreeMe()
        End Sub
        Friend Shared Sub Feed(ByVal c As Chan, ByVal played As List(Of Single))
        End Sub
    End Class
End Namespace

Namespace Global.Un4seen.Bass.Misc
    Public Delegate Sub WAVEFORMPROC(ByVal framesDone As Integer, ByVal framesTotal As Integer, ByVal elapsedTime As TimeSpan, ByVal finished As Boolean)

    Public Class EncoderWAV
        Public Sub New(ByVal channel As Integer)
        End Sub
    End Class

    Public Class WaveForm
        Public Enum WAVEFORMDRAWTYPE
            Stereo = 0
            Mono = 1
        End Enum
        <Flags()> Public Enum MARKERDRAWTYPE
            None = 0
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

        Public Sub New(ByVal fileName As String, ByVal proc As WAVEFORMPROC, ByVal win As Control)
        End Sub
        Public Function WaveFormLoadFromFile(ByVal fileName As String) As Boolean
            Return False
        End Function
        Public Function RenderStart(ByVal background As Boolean, ByVal flags As BASSFlag) As Boolean
            Return False
        End Function
        Public Sub RenderStop()
        End Sub
        Public ReadOnly Property IsRenderingInProgress() As Boolean
            Get
                Return False
            End Get
        End Property
        Public Sub SyncPlayback(ByVal channel As Integer)
        End Sub
        Public Function CreateBitmap(ByVal width As Integer, ByVal height As Integer, ByVal frameStart As Integer, ByVal frameEnd As Integer, ByVal highQuality As Boolean) As Bitmap
            Return Nothing
        End Function
        Public Function GetBytePositionFromX(ByVal x As Integer, ByVal graphicsWidth As Integer, ByVal frameStart As Integer, ByVal frameEnd As Integer) As Long
            Return 0
        End Function
        Public Function AddMarker(ByVal name As String, ByVal position As Long) As Boolean
            Return False
        End Function
        Public Function GetMarker(ByVal name As String) As Long
            Return -1
        End Function
        Public Function RemoveMarker(ByVal name As String) As Boolean
            Return False
        End Function
        Public Sub ClearAllMarker()
        End Sub
    End Class
End Namespace

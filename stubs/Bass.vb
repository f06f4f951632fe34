' Stand-in for the BASS audio library and its add-ons (Un4seen.Bass): the members this program calls.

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
        BASS_ACTIVE_STALLED = 2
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
        Public Shared Sub Registration(ByVal email As String, ByVal key As String)
        End Sub
    End Class

    Public Class Bass
        Public Shared Function BASS_Init(ByVal device As Integer, ByVal freq As Integer, ByVal flags As BASSInit, ByVal win As IntPtr) As Boolean
            Return True
        End Function
        Public Shared Function BASS_StreamCreateFile(ByVal memory As IntPtr, ByVal offset As Long, ByVal length As Long, ByVal flags As BASSFlag) As Integer
            Return 0
        End Function
        Public Shared Function BASS_StreamCreateFile(ByVal file As String, ByVal offset As Long, ByVal length As Long, ByVal flags As BASSFlag) As Integer
            Return 0
        End Function
        Public Shared Function BASS_ChannelPlay(ByVal handle As Integer, ByVal restart As Boolean) As Boolean
            Return False
        End Function
        Public Shared Function BASS_ChannelStop(ByVal handle As Integer) As Boolean
            Return False
        End Function
        Public Shared Function BASS_ChannelIsActive(ByVal handle As Integer) As BASSActive
            Return BASSActive.BASS_ACTIVE_STOPPED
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

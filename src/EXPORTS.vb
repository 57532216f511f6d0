' Declares the shared vocabulary for a capture, record, broadcast and playback interface:
' UInt32-backed enums for function results, callback return codes, bit flags and format choices,
' plus delegate types for callbacks. Every delegate returns ReturnOfCallbackEnum, so a handler
' answers with the same codes whose skip and reset bit patterns are laid out below. Data callbacks
' receive a sample time as Double and a buffer with its length as UInt32 values, and the video
' ones add a key-frame value. Done-style callbacks receive the written file path as a String.
' Every enum uses UInt32 as its underlying type, matching the delegates' UInt32 parameters. The
' class is Partial, so other declarations of EXPORTS can add members to the same type.
Partial Public Class EXPORTS
#Region "Common Type Defines"
    ''' <summary>
    ''' QCAP_RS_SUCCESSFUL is the only zero member, so a result means success only when it equals 0.
    ''' Values 1 to 8 each name one failure. Any other number has no name here, and ToString returns
    ''' it as plain digits.
    ''' </summary>
    Public Enum ResultOfFunction As UInt32
        QCAP_RS_SUCCESSFUL = 0
        QCAP_RS_ERROR_GENERAL = 1
        QCAP_RS_ERROR_OUT_OF_MEMORY = 2
        QCAP_RS_ERROR_OUT_OF_RESOURCE = 3
        QCAP_RS_ERROR_INVALID_DEVICE = 4
        QCAP_RS_ERROR_INVALID_PARAMETER = 5
        QCAP_RS_ERROR_NON_SUPPORT = 6
        QCAP_RS_ERROR_TIMEOUT = 7
        QCAP_RS_ERROR_INVALID_ANIMATION_SCRIPT = 8
    End Enum
    ''' <summary>
    ''' Several members are bit patterns rather than plain ordinals. The skip-record codes share the
    ''' low part &amp;H2 and set one of bits 16 to 19 for recording 0 to 3. The reset codes share
    ''' &amp;H10 and set one of bits 24 to 27. The two display skips are the single bits &amp;H4 and
    ''' &amp;H8. For example, &amp;H40002 is &amp;H40000 (bit 18, recording 2) Or &amp;H2.
    ''' </summary>
    Public Enum ReturnOfCallbackEnum As UInt32
        QCAP_RT_OK = 0
        QCAP_RT_FAIL = 1
        ''' <summary>
        ''' Or-ing two skip codes keeps both selector bits: QCAP_RT_SKIP_RECORD_NUM_00 Or
        ''' QCAP_RT_SKIP_RECORD_NUM_01 gives &amp;H30002. That value equals neither named member, so
        ''' a Select Case on exact members does not match it.
        ''' </summary>
        QCAP_RT_SKIP_RECORD_NUM_00 = &H10002
        QCAP_RT_SKIP_RECORD_NUM_01 = &H20002
        QCAP_RT_SKIP_RECORD_NUM_02 = &H40002
        QCAP_RT_SKIP_RECORD_NUM_03 = &H80002
        QCAP_RT_SKIP_DISPLAY = &H4
        QCAP_RT_SKIP_CLONE_DISPLAY = &H8
        ''' <summary>
        ''' Reset codes share no bit with skip codes. &amp;H1000010 sets bits 24 and 4, while skip
        ''' codes use bit 1 and bits 16 to 19. A reset and a skip can therefore be Or-ed together
        ''' and each still found with And.
        ''' </summary>
        QCAP_RT_RESET_RECORD_NUM_00 = &H1000010
        QCAP_RT_RESET_RECORD_NUM_01 = &H2000010
        QCAP_RT_RESET_RECORD_NUM_02 = &H4000010
        QCAP_RT_RESET_RECORD_NUM_03 = &H8000010
    End Enum
    ''' <summary>
    ''' Flags combine with Or, so test for one flag with And against its bit, not with equality
    ''' against the whole value.
    ''' </summary>
    Public Enum RecordFlagEnum As UInt32
        QCAP_RECORD_FLAG_FILE = &H1
        QCAP_RECORD_FLAG_ENCODE = &H2
        QCAP_RECORD_FLAG_DISPLAY = &H4
        QCAP_RECORD_FLAG_DECODE = &H8
        ''' <summary>
        ''' QCAP_RECORD_FLAG_FULL is &amp;H1 Or &amp;H2 Or &amp;H4 = &amp;H7. It leaves out
        ''' QCAP_RECORD_FLAG_DECODE (&amp;H8) and the video-only and audio-only bits, so FULL Or
        ''' DECODE gives &amp;HF.
        ''' </summary>
        QCAP_RECORD_FLAG_FULL = &H7
        QCAP_RECORD_FLAG_VIDEO_ONLY = &H10
        QCAP_RECORD_FLAG_AUDIO_ONLY = &H20
        ''' <summary>
        ''' Bit 8 lies outside the low byte, so it can be added to any combination above without
        ''' clashing; FULL Or this flag gives &amp;H107.
        ''' </summary>
        QCAP_RECORD_FLAG_INGNORE_FORMAT_CHANGED = &H100
    End Enum
    ''' <summary>
    ''' Each value mirrors RecordFlagEnum bit for bit, with NETWORK taking the &amp;H1 position that
    ''' FILE has there.
    ''' </summary>
    Public Enum BroadCastFlagEnum As UInt32
        QCAP_BROADCAST_FLAG_NETWORK = &H1
        QCAP_BROADCAST_FLAG_ENCODE = &H2
        QCAP_BROADCAST_FLAG_DISPLAY = &H4
        QCAP_BROADCAST_FLAG_DECODE = &H8
        ''' <summary>
        ''' &amp;H7 is NETWORK Or ENCODE Or DISPLAY, again without DECODE (&amp;H8).
        ''' </summary>
        QCAP_BROADCAST_FLAG_FULL = &H7
        QCAP_BROADCAST_FLAG_VIDEO_ONLY = &H10
        QCAP_BROADCAST_FLAG_AUDIO_ONLY = &H20
    End Enum
    ''' <summary>
    ''' These are ordinals 0 to 2, not flags, so exactly one style is chosen. A field that was never
    ''' set holds 0, which is QCAP_SEQUENCE_STYLE_FOREMOST.
    ''' </summary>
    Public Enum SequenceStyleEnum As UInt32
        QCAP_SEQUENCE_STYLE_FOREMOST = 0
        QCAP_SEQUENCE_STYLE_BEFORE_ENCODE = 1
        QCAP_SEQUENCE_STYLE_AFTERMOST = 2
    End Enum
    ''' <summary>
    ''' Ordinals 0 to 2, so only one type is chosen, and 0 (BLENDING) is what an unset field holds.
    ''' </summary>
    Public Enum SoftwareDeinterlaceTypeEnum As UInt32
        QCAP_SOFTWARE_DEINTERLACE_TYPE_BLENDING = 0
        QCAP_SOFTWARE_DEINTERLACE_TYPE_MOTIONAD_APTIVE = 1
        QCAP_SOFTWARE_DEINTERLACE_TYPE_FILTER_TRIANGLE = 2
    End Enum
    ''' <summary>
    ''' QCAP_DOWNSCALE_MODE_OFF is 0, so an unset field means OFF. The values 1 to 3 are ordinals
    ''' and do not encode the ratios that appear in the names.
    ''' </summary>
    Public Enum DownScaleModeEnum As UInt32
        QCAP_DOWNSCALE_MODE_OFF = 0
        QCAP_DOWNSCALE_MODE_2_3 = 1
        QCAP_DOWNSCALE_MODE_1_2 = 2
        QCAP_DOWNSCALE_MODE_1_4 = 3
    End Enum
    ''' <summary>
    ''' Ordinals 0 to 3, so an unset field selects QCAP_INPUT_TYPE_EMBEDDED_AUDIO.
    ''' </summary>
    Public Enum InputAudioSourceEnum As UInt32
        QCAP_INPUT_TYPE_EMBEDDED_AUDIO = 0
        QCAP_INPUT_TYPE_LINE_IN = 1
        QCAP_INPUT_TYPE_SOUNDCARD_MICROPHONE = 2
        QCAP_INPUT_TYPE_SOUNDCARD_LINE_IN = 3
    End Enum
    ''' <summary>
    ''' Several names share one value, so the enum cannot tell them apart: COMPONENTS and YCBCR are
    ''' both 4, and DVI_A, RGB and VGA are all 5. ToString on 5 returns only one of those names. In
    ''' a Select Case that lists RGB before VGA, the VGA branch is never reached.
    ''' </summary>
    Public Enum InputVideoSourceEnum As UInt32
        QCAP_INPUT_TYPE_COMPOSITE = 0
        QCAP_INPUT_TYPE_SVIDEO = 1
        QCAP_INPUT_TYPE_HDMI = 2
        QCAP_INPUT_TYPE_DVI_D = 3
        QCAP_INPUT_TYPE_COMPONENTS = 4
        QCAP_INPUT_TYPE_YCBCR = 4
        QCAP_INPUT_TYPE_DVI_A = 5
        QCAP_INPUT_TYPE_RGB = 5
        QCAP_INPUT_TYPE_VGA = 5
        QCAP_INPUT_TYPE_SDI = 6
        ''' <summary>
        ''' QCAP_INPUT_TYPE_AUTO is 7, one more ordinal, not a flag Or-ed over the other inputs.
        ''' </summary>
        QCAP_INPUT_TYPE_AUTO = 7
    End Enum
    ''' <summary>
    ''' Members are listed out of numeric order: H264 is 0 and MPEG2 is 1. An uninitialised field
    ''' therefore selects H264, not the first name listed.
    ''' </summary>
    Public Enum VideoEncoderFormatEnum As UInt32
        QCAP_ENCODER_FORMAT_MPEG2 = 1
        QCAP_ENCODER_FORMAT_H264 = 0
        QCAP_ENCODER_FORMAT_H264_3D = 2
    End Enum
    ''' <summary>
    ''' QCAP_ENCODER_FORMAT_AAC and QCAP_ENCODER_FORMAT_AAC_RAW are both 1 and compare equal. ADTS
    ''' is the separate value 2, and PCM (0) is what an unset field holds.
    ''' </summary>
    Public Enum AudioEncoderFormatEnum As UInt32
        QCAP_ENCODER_FORMAT_PCM = 0
        QCAP_ENCODER_FORMAT_AAC = 1
        QCAP_ENCODER_FORMAT_AAC_RAW = 1
        QCAP_ENCODER_FORMAT_AAC_ADTS = 2
    End Enum
    ''' <summary>
    ''' Values are not contiguous: the first four are 0 to 3, while the rest are large 32-bit codes.
    ''' Never use this enum as an array index or check it with a 0-to-N range test.
    ''' </summary>
    Public Enum ColorSpaceTypeEnum As UInt32
        QCAP_COLORSPACE_TYEP_RGB24 = 0
        QCAP_COLORSPACE_TYEP_BGR24 = 1
        QCAP_COLORSPACE_TYEP_ARGB32 = 2
        QCAP_COLORSPACE_TYEP_ABGR32 = 3
        QCAP_COLORSPACE_TYEP_YUY2 = &H32595559
        QCAP_COLORSPACE_TYEP_UYVY = &H59565955
        QCAP_COLORSPACE_TYEP_YV12 = &H32315659
        QCAP_COLORSPACE_TYEP_I420 = &H30323449
        QCAP_COLORSPACE_TYEP_H264 = &H34363248
    End Enum
    ''' <summary>
    ''' Ordinals 0 to 3 in the listed order. The value 0, QCAP_INPUT_SIGNAL_NO_SIGNAL, is also what
    ''' an unset field holds, so a default cannot be told apart from a real no-signal report.
    ''' </summary>
    Public Enum SignalStatusEnum As UInt32
        QCAP_INPUT_SIGNAL_NO_SIGNAL = 0
        QCAP_INPUT_SIGNAL_HORIZONTAL_UNLOCK = 1
        QCAP_INPUT_SIGNAL_VERTICAL_UNLOCK = 2
        QCAP_INPUT_SIGNAL_WITH_POWER = 3
    End Enum
    ''' <summary>
    ''' UDP is 0, so it is what a field of this type holds before anything is assigned.
    ''' </summary>
    Public Enum BroadCastConnectionType As UInt32
        QCAP_BROADCAST_PROTOCOL_UDP = 0
        QCAP_BROADCAST_PROTOCOL_TCP = 1
        QCAP_BROADCAST_PROTOCOL_HTTP = 2
    End Enum
    ''' <summary>
    ''' The levels run 0 through 6 with no gaps, so a value n is QCAP_RECORD_COMPLEXITY_n and a cast
    ''' from any Integer 0 to 6 lands on a named member.
    ''' </summary>
    Public Enum RecordComplexityEnum As UInt32
        QCAP_RECORD_COMPLEXITY_0 = 0
        QCAP_RECORD_COMPLEXITY_1 = 1
        QCAP_RECORD_COMPLEXITY_2 = 2
        QCAP_RECORD_COMPLEXITY_3 = 3
        QCAP_RECORD_COMPLEXITY_4 = 4
        QCAP_RECORD_COMPLEXITY_5 = 5
        QCAP_RECORD_COMPLEXITY_6 = 6
    End Enum
    ''' <summary>
    ''' Each value is the digits of its name, with a lone digit followed by a zero: _3 is 30 and _31
    ''' is 31. _1B is 9, so it is the smallest value and sorts before _1 (10). Comparisons such as
    ''' &gt;= QCAP_RECORD_LEVEL_31 rely on this ordering.
    ''' </summary>
    Public Enum RecordLevelEnum As UInt32
        QCAP_RECORD_LEVEL_1 = 10
        QCAP_RECORD_LEVEL_1B = 9
        QCAP_RECORD_LEVEL_11 = 11
        QCAP_RECORD_LEVEL_12 = 12
        QCAP_RECORD_LEVEL_13 = 13
        QCAP_RECORD_LEVEL_2 = 20
        QCAP_RECORD_LEVEL_21 = 21
        QCAP_RECORD_LEVEL_22 = 22
        QCAP_RECORD_LEVEL_3 = 30
        QCAP_RECORD_LEVEL_31 = 31
        QCAP_RECORD_LEVEL_32 = 32
        QCAP_RECORD_LEVEL_4 = 40
        QCAP_RECORD_LEVEL_41 = 41
        QCAP_RECORD_LEVEL_42 = 42
        QCAP_RECORD_LEVEL_50 = 50
        QCAP_RECORD_LEVEL_51 = 51
        QCAP_RECORD_LEVEL_52 = 52
    End Enum
    ''' <summary>
    ''' VBR is 0, so an unset mode field selects VBR.
    ''' </summary>
    Public Enum RecordModeEnum As UInt32
        QCAP_RECORD_MODE_VBR = 0
        QCAP_RECORD_MODE_CBR = 1
        QCAP_RECORD_MODE_ABR = 2
    End Enum
    ''' <summary>
    ''' BASELINE is 0 and so is the default of an unset profile field.
    ''' </summary>
    Public Enum RecordProfileEnum As UInt32
        QCAP_RECORD_PROFILE_BASELINE = 0
        QCAP_RECORD_PROFILE_MAIN = 1
        QCAP_RECORD_PROFILE_HIGH = 2
    End Enum
    ''' <summary>
    ''' Only two values, 0 and 1, with CAVLC as the default.
    ''' </summary>
    Public Enum RecordEntropyEnum As UInt32
        QCAP_RECORD_ENTROPY_CAVLC = 0
        QCAP_RECORD_ENTROPY_CABAC = 1
    End Enum
    ''' <summary>
    ''' Style bits combine with Or: BOLDITALIC is BOLD Or ITALIC = &amp;H3, and bold with underline
    ''' is &amp;H1 Or &amp;H4 = &amp;H5, which has no name of its own. REGULAR is 0, the absence of
    ''' every bit, so test for it with equality; And with 0 is always 0.
    ''' </summary>
    Public Enum FontStyleEnum As UInt32
        QCAP_FONT_STYLE_REGULAR = &H0
        QCAP_FONT_STYLE_BOLD = &H1
        QCAP_FONT_STYLE_ITALIC = &H2
        QCAP_FONT_STYLE_BOLDITALIC = &H3
        QCAP_FONT_STYLE_UNDERLINE = &H4
        QCAP_FONT_STYLE_STRIKEOUT = &H8
    End Enum
    ''' <summary>
    ''' Ordinals 0 to 2; SIDE_BY_SIDE is the default of an unset field.
    ''' </summary>
    Public Enum StereoBufferTypeEnum As UInt32
        QCAP_3D_STEREO_BUFFER_SIDE_BY_SIDE = 0
        QCAP_3D_STEREO_BUFFER_TOP_BOTTOM = 1
        QCAP_3D_STEREO_BUFFER_LINE_BY_LINE = 2
    End Enum
    ''' <summary>
    ''' EncoderTypeEnum and DecoderTypeEnum give the same numbers to the same names. A CType from
    ''' one to the other therefore keeps the matching member, e.g. hardware is 1 in both.
    ''' </summary>
    Public Enum EncoderTypeEnum As UInt32
        QCAP_ENCODER_TYPE_SOFTWARE = 0
        QCAP_ENCODER_TYPE_HARDWARE = 1
        QCAP_ENCODER_TYPE_INTEL_MEDIA_SDK = 2
        QCAP_ENCODER_TYPE_AMD_STREAM = 3
        QCAP_ENCODER_TYPE_NVIDIA_CUDA = 4
    End Enum
    Public Enum DecoderTypeEnum As UInt32
        QCAP_DECODER_TYPE_SOFTWARE = 0
        QCAP_DECODER_TYPE_HARDWARE = 1
        QCAP_DECODER_TYPE_INTEL_MEDIA_SDK = 2
        QCAP_DECODER_TYPE_AMD_STREAM = 3
        QCAP_DECODER_TYPE_NVIDIA_CUDA = 4
    End Enum
    ''' <summary>
    ''' Only two values; 0 selects enumeration by device name.
    ''' </summary>
    Public Enum DeviceEnumerationTypeEnum As UInt32
        QCAP_ENUM_TYPE_DEVICE_NAME = 0
        QCAP_ENUM_TYPE_SERIAL_NUMBER = 1
    End Enum
    ''' <summary>
    ''' Each standard is a single bit, so a set of standards can be Or-ed, e.g. NTSC_M Or PAL_B =
    ''' &amp;H11. The listed order is not numeric: PAL_M (&amp;H200) and PAL_60 (&amp;H800) come
    ''' before PAL_B (&amp;H10).
    ''' </summary>
    Public Enum VideoStandardTypeEnum As UInt32
        QCAP_STANDARD_TYPE_NTSC_M = &H1
        QCAP_STANDARD_TYPE_NTSC_M_J = &H2
        QCAP_STANDARD_TYPE_NTSC_433 = &H4
        QCAP_STANDARD_TYPE_PAL_M = &H200
        QCAP_STANDARD_TYPE_PAL_60 = &H800
        QCAP_STANDARD_TYPE_PAL_B = &H10
        QCAP_STANDARD_TYPE_PAL_D = &H20
        QCAP_STANDARD_TYPE_PAL_G = &H40
        QCAP_STANDARD_TYPE_PAL_H = &H80
        QCAP_STANDARD_TYPE_PAL_I = &H100
        QCAP_STANDARD_TYPE_PAL_N = &H400
        QCAP_STANDARD_TYPE_PAL_N_COMBO = &H100000
        ''' <summary>
        ''' The UI suffix makes the literal a UInteger. A plain &amp;H80000000 is the Integer
        ''' -2147483648, which a UInt32 enum cannot hold as a constant. This value is bit 31, apart
        ''' from every standard bit above.
        ''' </summary>
        QCAP_STANDARD_TYPE_AUTO = &H80000000UI
    End Enum
#End Region

#Region "Custom Source File Callback Defines"
    '--- non-realtime callback for audio decoder and music( transcode ), .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX/ .RT_FAIL...
    Public Delegate Function PF_AUDIO_DECODER_FILE_CALLBACK(ByVal pDevice As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- non-realtime callback for video decoder( transcode ), .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX/ .RT_FAIL...
    Public Delegate Function PF_VIDEO_DECODER_FILE_CALLBACK(ByVal pDevice As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Capture Source Callback Defines"
    '--- realtime callback for media, audio and video, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX, and return .RT_RESET_RECORD_NUM_XX to terminate record immediately...
    Public Delegate Function PF_MEDIA_RECORD_CALLBACK(ByVal pDevice As UInt32, ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- realtime callback for audio only, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX, and return .RT_RESET_RECORD_NUM_XX to terminate record immediately...
    Public Delegate Function PF_AUDIO_RECORD_CALLBACK(ByVal pDevice As UInt32, ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- realtime callback for video only, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX, and return .RT_RESET_RECORD_NUM_XX to terminate record immediately...
    Public Delegate Function PF_VIDEO_RECORD_CALLBACK(ByVal pDevice As UInt32, ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal bIsKeyFrame As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- realtime callback for video preview, .RT_SUCCESS/ .RT_SKIP_CLONE_DISPLAY
    Public Delegate Function PF_VIDEO_PREVIEW_CALLBACK(ByVal pDevice As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- realtime callback for audio preview, .RT_SUCCESS
    Public Delegate Function PF_AUDIO_PREVIEW_CALLBACK(ByVal pDevice As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Share Record Callback Defines"
    '--- realtime callback for share media, audio and video, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX, and return .RT_RESET_RECORD_NUM_XX to terminate record immediately...
    Public Delegate Function PF_MEDIA_SHARE_RECORD_CALLBACK(ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- realtime callback for share audio only, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX, and return .RT_RESET_RECORD_NUM_XX to terminate record immediately...
    Public Delegate Function PF_AUDIO_SHARE_RECORD_CALLBACK(ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- realtime callback for share video only, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX, and return .RT_RESET_RECORD_NUM_XX to terminate record immediately...
    Public Delegate Function PF_VIDEO_SHARE_RECORD_CALLBACK(ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal bIsKeyFrame As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Share Preview Callback Defines"
    '--- non-realtime callback for audio decoder( transcode play ), .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX/ .RT_FAIL...
    Public Delegate Function PF_AUDIO_DECODER_SHARE_RECORD_CALLBACK(ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- non-realtime callback for video hardware encoder, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX/ .RT_FAIL...
    Public Delegate Function PF_VIDEO_HARDWARE_ENCODER_CALLBACK(ByVal pDevice As UInt32, ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal bIsKeyFrame As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- non-realtime callback for video decoder( transcode play ), .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX/ .RT_FAIL...
    Public Delegate Function PF_VIDEO_DECODER_SHARE_RECORD_CALLBACK(ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Share Snapshot Callback Defines"
    '--- callback when .SaveShareRecordSnapshot is done.
    Public Delegate Function PF_SHARE_RECORD_SNAPSHOT_DONE_CALLBACK(ByVal iRecNum As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Broadcast Client Callback Defines"
    '--- realtime callback for audio stream, .RT_OK/ .RT_FAIL....
    Public Delegate Function PF_AUDIO_BROADCAST_CLIENT_CALLBACK(ByVal pClient As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- realtime callback for video stream, .RT_OK/ .RT_FAIL....
    Public Delegate Function PF_VIDEO_BROADCAST_CLIENT_CALLBACK(ByVal pClient As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal bIsKeyFrame As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- non-realtime callback for audio broadcast client, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX/ .RT_FAIL...
    Public Delegate Function PF_AUDIO_DECODER_BROADCAST_CLIENT_CALLBACK(ByVal pDevice As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- non-realtime callback for video broadcast client, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX/ .RT_FAIL...
    Public Delegate Function PF_VIDEO_DECODER_BROADCAST_CLIENT_CALLBACK(ByVal pDevice As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- non-realtime callback for video 3D broadcast client, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX/ .RT_FAIL...
    Public Delegate Function PF_VIDEO_DECODER_3D_BROADCAST_CLIENT_CALLBACK(ByVal pDevice As UInt32, ByVal iChNum As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Broadcast Server Callback Defines"
    '--- realtime callback for audio stream, .RT_OK/ .RT_FAIL....
    Public Delegate Function PF_AUDIO_BROADCAST_SERVER_CALLBACK(ByVal pServer As UInt32, ByVal iSessionNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- realtime callback for video stream, .RT_OK/ .RT_FAIL....
    Public Delegate Function PF_VIDEO_BROADCAST_SERVER_CALLBACK(ByVal pServer As UInt32, ByVal iSessionNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal bIsKeyFrame As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- non-realtime callback for audio broadcast server, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX/ .RT_FAIL...
    Public Delegate Function PF_AUDIO_DECODER_BROADCAST_SERVER_CALLBACK(ByVal pServer As UInt32, ByVal iSessionNum As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- non-realtime callback for video decoder broadcast server, .RT_SUCCESS/ .RT_SKIP_RECORD_NUM_XX/ .RT_FAIL...
    Public Delegate Function PF_VIDEO_DECODER_BROADCAST_SERVER_CALLBACK(ByVal pServer As UInt32, ByVal iSessionNum As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Device Event Callback Defines"
    '--- callback when no signal detected, .RT_SUCCESS/ .RT_FAIL....
    Public Delegate Function PF_NO_SIGNAL_DETECTED_CALLBACK(ByVal pDevice As UInt32, ByVal nVideoInput As UInt32, ByVal nAudioInput As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- callback when signal removed, .RT_SUCCESS/ .RT_FAIL....
    Public Delegate Function PF_SIGNAL_REMOVED_CALLBACK(ByVal pDevice As UInt32, ByVal nVideoInput As UInt32, ByVal nAudioInput As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- callback when video/audio HW format changed, .RT_SUCCESS/ .RT_FAIL....
    Public Delegate Function PF_FORMAT_CHANGED_CALLBACK(ByVal pDevice As UInt32, ByVal nVideoInput As UInt32, ByVal nAudioInput As UInt32, ByVal nVideoWidth As UInt32, ByVal nVideoHeight As UInt32, ByVal bVideoIsInterleaved As UInt32, ByVal nVideoFrameRate As UInt32, ByVal nAudioChannels As UInt32, ByVal nAudioBitsPerSample As UInt32, ByVal nAudioSampleFrequency As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- callback when .SaveRecordSnapshot/ .SaveDecodeSnapshot/ .SaveDisplaySnapshot is done.
    Public Delegate Function PF_SNAPSHOT_DONE_CALLBACK(ByVal pDevice As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- callback when .StartRecord is done, it will pass .RT_RESET_RECORD_NUM to finally use.
    Public Delegate Function PF_RECORD_DONE_CALLBACK(ByVal pDevice As UInt32, ByVal iRecNum As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "File Event Callback Defines"
    '--- callback when .SaveFileSnapshot is done.
    Public Delegate Function PF_FILE_SNAPSHOT_DONE_CALLBACK(ByVal pFile As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Share Event Callback Defines"
    '--- callback when .StartShareRecord is done, it will pass .RT_RESET_RECORD_NUM to finally use.
    Public Delegate Function PF_SHARE_RECORD_DONE_CALLBACK(ByVal iRecNum As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Broadcast Client Event Callback Defines"
    '--- callback when the broadcast client is connected, with the stream format.
    Public Delegate Function PF_BROADCAST_CLIENT_CONNECTED_CALLBACK(ByVal pClient As UInt32, ByVal nVideoWidth As UInt32, ByVal nVideoHeight As UInt32, ByVal bVideoIsInterleaved As UInt32, ByVal nVideoFrameRate As UInt32, ByVal nAudioChannels As UInt32, ByVal nAudioBitsPerSample As UInt32, ByVal nAudioSampleFrequency As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- callback when the broadcast client record is done.
    Public Delegate Function PF_BROADCAST_CLIENT_RECORD_DONE_CALLBACK(ByVal pClient As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    '--- callback when the broadcast client snapshot is done.
    Public Delegate Function PF_BROADCAST_CLIENT_SNAPSHOT_DONE_CALLBACK(ByVal pClient As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Broadcast Server Event Callback Defines"
    '--- callback when the broadcast server snapshot is done.
    Public Delegate Function PF_BROADCAST_SERVER_SNAPSHOT_DONE_CALLBACK(ByVal pServer As UInt32, ByVal iSessionNum As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

#Region "Virtual Camera Event Callback Defines"
    '--- callback when .SaveVirtualCameraSnapshot is done.
    Public Delegate Function PF_VIRTUAL_CAMERA_SNAPSHOT_DONE_CALLBACK(ByVal pCamera As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
#End Region

End Class

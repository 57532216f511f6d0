''' <summary>
''' Checks the EXPORTS wrapper's enum values and callback delegate types against the numbers and
''' signatures the native capture library works with. Most tests read values through Enum reflection
''' and pin aliases, zero defaults, bit layouts or name spellings, so renumbering or renaming a
''' member makes one fail. The callback tests turn delegates into native function pointers and call
''' them through CallNative, which builds a calli stub from the boxed arguments' runtime types. The
''' field received is shared by the two recording callbacks and holds only the last call's
''' arguments.
''' </summary>
Public Class ExportsTests
    <Fact>
    Sub ResultIsZeroOnlyOnSuccess()
        For Each result As EXPORTS.ResultOfFunction In [Enum].GetValues(GetType(EXPORTS.ResultOfFunction))
            ' SUCCESSFUL must be zero and every other result nonzero, since CBool is True exactly
            ' for nonzero values.
            Assert.Equal(result <> EXPORTS.ResultOfFunction.QCAP_RS_SUCCESSFUL, CBool(result))
        Next
    End Sub

#Disable Warning BC42353
    Function OnVideoPreview(ByVal pDevice As UInt32, ByVal dSampleTime As Double, ByVal pFrameBuffer As UInt32, ByVal nFrameBufferLen As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
    End Function
#Enable Warning BC42353

    <Fact>
    Sub CallbackAnswersCombineWithOr()
        Assert.Equal(EXPORTS.ReturnOfCallbackEnum.QCAP_RT_OK, New EXPORTS.PF_VIDEO_PREVIEW_CALLBACK(AddressOf OnVideoPreview).Invoke(0, 0, 0, 0, 0))
        Dim skip = EXPORTS.ReturnOfCallbackEnum.QCAP_RT_SKIP_RECORD_NUM_00 Or EXPORTS.ReturnOfCallbackEnum.QCAP_RT_SKIP_RECORD_NUM_01
        Assert.Equal(&H30002UI, CUInt(skip))
        Assert.Equal(&H3000010UI, CUInt(EXPORTS.ReturnOfCallbackEnum.QCAP_RT_RESET_RECORD_NUM_00 Or EXPORTS.ReturnOfCallbackEnum.QCAP_RT_RESET_RECORD_NUM_01))
        ' &H30002 Or RESET_02 (&H4000010) gives &H4030012, so the two display flags together
        ' supply the remaining &HC.
        Assert.Equal(&H403001EUI, CUInt(skip Or EXPORTS.ReturnOfCallbackEnum.QCAP_RT_SKIP_DISPLAY Or EXPORTS.ReturnOfCallbackEnum.QCAP_RT_SKIP_CLONE_DISPLAY Or EXPORTS.ReturnOfCallbackEnum.QCAP_RT_RESET_RECORD_NUM_02))
        For i = 0 To 3
            Assert.Equal(&H2UI Or (&H10000UI << i), CUInt([Enum].Parse(GetType(EXPORTS.ReturnOfCallbackEnum), "QCAP_RT_SKIP_RECORD_NUM_0" & i)))
            Assert.Equal(&H10UI Or (&H1000000UI << i), CUInt([Enum].Parse(GetType(EXPORTS.ReturnOfCallbackEnum), "QCAP_RT_RESET_RECORD_NUM_0" & i)))
        Next
    End Sub

    <Fact>
    Sub FullFlagsLeaveDecodeOut()
        Assert.Equal(EXPORTS.RecordFlagEnum.QCAP_RECORD_FLAG_FILE Or EXPORTS.RecordFlagEnum.QCAP_RECORD_FLAG_ENCODE Or EXPORTS.RecordFlagEnum.QCAP_RECORD_FLAG_DISPLAY, EXPORTS.RecordFlagEnum.QCAP_RECORD_FLAG_FULL)
        Assert.Equal(0UI, CUInt(EXPORTS.RecordFlagEnum.QCAP_RECORD_FLAG_FULL And EXPORTS.RecordFlagEnum.QCAP_RECORD_FLAG_DECODE))
        ' ToString printing "3" means FILE Or ENCODE is 3 and names no member, and that the enum
        ' does not join flag names.
        Assert.Equal("3", (EXPORTS.RecordFlagEnum.QCAP_RECORD_FLAG_FILE Or EXPORTS.RecordFlagEnum.QCAP_RECORD_FLAG_ENCODE).ToString())
        Assert.Equal(EXPORTS.BroadCastFlagEnum.QCAP_BROADCAST_FLAG_NETWORK Or EXPORTS.BroadCastFlagEnum.QCAP_BROADCAST_FLAG_ENCODE Or EXPORTS.BroadCastFlagEnum.QCAP_BROADCAST_FLAG_DISPLAY, EXPORTS.BroadCastFlagEnum.QCAP_BROADCAST_FLAG_FULL)
        Assert.Equal(0UI, CUInt(EXPORTS.BroadCastFlagEnum.QCAP_BROADCAST_FLAG_FULL And EXPORTS.BroadCastFlagEnum.QCAP_BROADCAST_FLAG_DECODE))
        Assert.Equal("3", (EXPORTS.BroadCastFlagEnum.QCAP_BROADCAST_FLAG_NETWORK Or EXPORTS.BroadCastFlagEnum.QCAP_BROADCAST_FLAG_ENCODE).ToString())
    End Sub

    <Fact>
    Sub InputSettingsKeepAliasesAndOneBitStandards()
        Assert.Equal(EXPORTS.InputVideoSourceEnum.QCAP_INPUT_TYPE_COMPONENTS, EXPORTS.InputVideoSourceEnum.QCAP_INPUT_TYPE_YCBCR)
        Assert.Equal(EXPORTS.InputVideoSourceEnum.QCAP_INPUT_TYPE_DVI_A, EXPORTS.InputVideoSourceEnum.QCAP_INPUT_TYPE_RGB)
        Assert.Equal(EXPORTS.InputVideoSourceEnum.QCAP_INPUT_TYPE_RGB, EXPORTS.InputVideoSourceEnum.QCAP_INPUT_TYPE_VGA)
        Dim unsetSignal As EXPORTS.SignalStatusEnum
        Assert.Equal(EXPORTS.SignalStatusEnum.QCAP_INPUT_SIGNAL_NO_SIGNAL, unsetSignal)
        Dim seen = 0UI
        ' Each video standard must be a single bit distinct from all earlier ones, so standards
        ' can be combined and tested with And.
        For Each standard As UInt32 In [Enum].GetValues(GetType(EXPORTS.VideoStandardTypeEnum))
            Assert.Equal(1, BitOperations.PopCount(standard))
            Assert.Equal(0UI, seen And standard)
            seen = seen Or standard
        Next
        Assert.Equal(&H80000000UI, CUInt(EXPORTS.VideoStandardTypeEnum.QCAP_STANDARD_TYPE_AUTO))
        '--- every setting crosses to the native library as a UInt32.
        For Each setting In GetType(EXPORTS).GetNestedTypes().Where(Function(t) t.IsEnum)
            Assert.Equal(GetType(UInt32), [Enum].GetUnderlyingType(setting))
        Next
    End Sub

    <Fact>
    Sub EncoderSettingsKeepDefaultsAndMeanings()
        Dim unsetFormat As EXPORTS.VideoEncoderFormatEnum
        Assert.Equal(EXPORTS.VideoEncoderFormatEnum.QCAP_ENCODER_FORMAT_H264, unsetFormat)
        Assert.Equal(EXPORTS.AudioEncoderFormatEnum.QCAP_ENCODER_FORMAT_AAC, EXPORTS.AudioEncoderFormatEnum.QCAP_ENCODER_FORMAT_AAC_RAW)
        Assert.NotEqual(EXPORTS.AudioEncoderFormatEnum.QCAP_ENCODER_FORMAT_AAC, EXPORTS.AudioEncoderFormatEnum.QCAP_ENCODER_FORMAT_AAC_ADTS)
        For Each encoder As EXPORTS.EncoderTypeEnum In [Enum].GetValues(GetType(EXPORTS.EncoderTypeEnum))
            ' Each encoder value cast to DecoderTypeEnum must land on the member with the same
            ' name and DECODER in place of ENCODER, so the two enums share numbering.
            Assert.Equal(encoder.ToString().Replace("ENCODER", "DECODER"), CType(encoder, EXPORTS.DecoderTypeEnum).ToString())
        Next
        For Each level As EXPORTS.RecordLevelEnum In [Enum].GetValues(GetType(EXPORTS.RecordLevelEnum))
            ' A name suffix maps to its value: "1B" gives 9, a single digit such as "3" gives 10
            ' times it (30), and longer digits such as "31" parse directly.
            Dim number = level.ToString().Substring("QCAP_RECORD_LEVEL_".Length)
            Assert.Equal(If(number = "1B", 9UI, If(number.Length = 1, 10UI * number, CUInt(number))), CUInt(level))
        Next
    End Sub

    <Fact>
    Sub ColorSpacesSpellTheirNames()
        For Each colorSpace As EXPORTS.ColorSpaceTypeEnum In [Enum].GetValues(GetType(EXPORTS.ColorSpaceTypeEnum))
            ' TYEP is the member names' spelling and must match exactly.
            Dim name = colorSpace.ToString().Substring("QCAP_COLORSPACE_TYEP_".Length)
            If colorSpace <= EXPORTS.ColorSpaceTypeEnum.QCAP_COLORSPACE_TYEP_ABGR32 Then
                Assert.Contains(name, {"RGB24", "BGR24", "ARGB32", "ABGR32"})
            Else
                ' Values above ABGR32 must be their own name as four ASCII bytes in BitConverter's
                ' byte order.
                Assert.Equal(name, Text.Encoding.ASCII.GetString(BitConverter.GetBytes(CUInt(colorSpace))))
            End If
        Next
    End Sub

    <Fact>
    Sub FontStylesCombineAndRegularIsZero()
        Assert.Equal(EXPORTS.FontStyleEnum.QCAP_FONT_STYLE_BOLD Or EXPORTS.FontStyleEnum.QCAP_FONT_STYLE_ITALIC, EXPORTS.FontStyleEnum.QCAP_FONT_STYLE_BOLDITALIC)
        Dim style As EXPORTS.FontStyleEnum
        Assert.True(style = EXPORTS.FontStyleEnum.QCAP_FONT_STYLE_REGULAR)
        Assert.Equal(0UI, CUInt(EXPORTS.FontStyleEnum.QCAP_FONT_STYLE_BOLDITALIC And EXPORTS.FontStyleEnum.QCAP_FONT_STYLE_REGULAR))
    End Sub

    ''' <summary>
    ''' Overwritten by each OnVideoRecord or OnRecordDone call, so it must be read before the next
    ''' callback runs.
    ''' </summary>
    Private received As Object()

    Function OnVideoRecord(ByVal pDevice As UInt32, ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal bIsKeyFrame As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
        received = {pDevice, iRecNum, dSampleTime, pStreamBuffer, nStreamBufferLen, bIsKeyFrame, pUserData}
        ' Answers differ by key frame so the test can tell which branch ran after crossing the
        ' native pointer.
        Return If(bIsKeyFrame = 0, EXPORTS.ReturnOfCallbackEnum.QCAP_RT_SKIP_RECORD_NUM_01, EXPORTS.ReturnOfCallbackEnum.QCAP_RT_RESET_RECORD_NUM_01)
    End Function

    Function OnRecordDone(ByVal pDevice As UInt32, ByVal iRecNum As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
        received = {pDevice, iRecNum, pszFilePathName, pUserData}
        ' Returns FAIL so a non-OK answer is shown to come back through the native call.
        Return EXPORTS.ReturnOfCallbackEnum.QCAP_RT_FAIL
    End Function

    <Fact>
    Sub CallbacksAnswerThroughNativeFunctionPointers()
        Dim videoRecord As New EXPORTS.PF_VIDEO_RECORD_CALLBACK(AddressOf OnVideoRecord)
        ' The first frame is a non-key frame with the largest UInt32 as buffer pointer, the second
        ' a key frame with zero; boxed UInt32 and Double values set the stub's parameter types.
        For Each frame In {New Object() {7UI, 1UI, 0.04, &HFFFFFFFFUI, 4096UI, 0UI, 42UI}, New Object() {7UI, 1UI, 0.08, 0UI, 4096UI, 1UI, 42UI}}
            Dim answer = CallNative(Marshal.GetFunctionPointerForDelegate(videoRecord), frame)
            Assert.Equal(If(frame(5) = 0, EXPORTS.ReturnOfCallbackEnum.QCAP_RT_SKIP_RECORD_NUM_01, EXPORTS.ReturnOfCallbackEnum.QCAP_RT_RESET_RECORD_NUM_01), answer)
            ' Every argument must arrive unchanged in the callback.
            Assert.Equal(frame, received)
        Next
        Dim recordDone As New EXPORTS.PF_RECORD_DONE_CALLBACK(AddressOf OnRecordDone)
        ' CallNative passes the path, including its space, as an ANSI char* that the delegate
        ' marshals back to a String.
        Assert.Equal(EXPORTS.ReturnOfCallbackEnum.QCAP_RT_FAIL, CallNative(Marshal.GetFunctionPointerForDelegate(recordDone), 7UI, 1UI, "/tmp/record 01.mp4", 42UI))
        Assert.Equal(New Object() {7UI, 1UI, "/tmp/record 01.mp4", 42UI}, received)
        '--- every callback type of EXPORTS answers through its native function pointer.
        Dim callbacks = GetType(EXPORTS).GetNestedTypes().Where(Function(t) t.IsSubclassOf(GetType([Delegate])))
        ' Pins the count of delegate types, so adding or removing a callback type means updating
        ' 35.
        Assert.Equal(35, callbacks.Count())
        For Each callback In callbacks
            Dim parameters = callback.GetMethod("Invoke").GetParameters().Select(Function(p) Expression.Parameter(p.ParameterType)).ToArray()
            ' Each compiled lambda ignores its parameters and returns SKIP_DISPLAY, so only the
            ' return path and signature are tested.
            Dim answer = Expression.Lambda(callback, Expression.Constant(EXPORTS.ReturnOfCallbackEnum.QCAP_RT_SKIP_DISPLAY), parameters).Compile()
            ' Parameters other than String and Double get 3UI, so each callback's remaining
            ' parameters must be UInt32 for the stub to match.
            Dim args = parameters.Select(Function(p) If(p.Type Is GetType(String), "path", If(p.Type Is GetType(Double), CObj(0.5), CObj(3UI)))).ToArray()
            Assert.Equal(EXPORTS.ReturnOfCallbackEnum.QCAP_RT_SKIP_DISPLAY, CallNative(Marshal.GetFunctionPointerForDelegate(answer), args))
            ' The function pointer does not keep the delegate reachable, so it is kept alive until
            ' the native call has returned.
            GC.KeepAlive(answer)
        Next
        GC.KeepAlive(videoRecord)
        GC.KeepAlive(recordDone)
    End Sub
End Class

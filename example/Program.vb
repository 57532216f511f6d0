'--- a caller's record callbacks; Native.vb does the native capture library's part and calls them through
'--- their native function pointers for a few frames and one file path, as the library does while recording.
Module Program
    Function OnVideoRecord(ByVal pDevice As UInt32, ByVal iRecNum As UInt32, ByVal dSampleTime As Double, ByVal pStreamBuffer As UInt32, ByVal nStreamBufferLen As UInt32, ByVal bIsKeyFrame As UInt32, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
        If bIsKeyFrame = 0 Then Return EXPORTS.ReturnOfCallbackEnum.QCAP_RT_SKIP_RECORD_NUM_01
        Return EXPORTS.ReturnOfCallbackEnum.QCAP_RT_OK
    End Function

    Function OnRecordDone(ByVal pDevice As UInt32, ByVal iRecNum As UInt32, ByVal pszFilePathName As String, ByVal pUserData As UInt32) As EXPORTS.ReturnOfCallbackEnum
        Console.WriteLine("record " & iRecNum & " done: " & pszFilePathName)
        Return EXPORTS.ReturnOfCallbackEnum.QCAP_RT_OK
    End Function

    Sub Main()
        Dim videoRecord As New EXPORTS.PF_VIDEO_RECORD_CALLBACK(AddressOf OnVideoRecord)
        Dim recordDone As New EXPORTS.PF_RECORD_DONE_CALLBACK(AddressOf OnRecordDone)
        Dim pVideoRecord = Marshal.GetFunctionPointerForDelegate(videoRecord)
        For iFrame As UInt32 = 0 To 4
            Dim bIsKeyFrame As UInt32 = If(iFrame Mod 3 = 0, 1UI, 0UI)
            Console.WriteLine("frame " & iFrame & " key " & bIsKeyFrame & ": " & CallNative(pVideoRecord, 0UI, 1UI, iFrame / 30.0, 0UI, 4096UI, bIsKeyFrame, 0UI).ToString())
        Next
        Console.WriteLine("answer: " & CallNative(Marshal.GetFunctionPointerForDelegate(recordDone), 0UI, 1UI, "capture_01.mp4", 0UI).ToString())
        GC.KeepAlive(videoRecord)
        GC.KeepAlive(recordDone)
    End Sub
End Module

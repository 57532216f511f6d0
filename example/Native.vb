'--- does the native capture library's part, which is not part of this project: calls a callback through its
'--- native function pointer with an unmanaged calli, handing each String on as a char* that it frees after.
Public Module Native
    Public Function CallNative(ByVal pCallback As IntPtr, ByVal ParamArray args() As Object) As EXPORTS.ReturnOfCallbackEnum
        Dim types(args.Length - 1) As Type
        For i = 0 To args.Length - 1
            If TypeOf args(i) Is String Then args(i) = Marshal.StringToHGlobalAnsi(args(i))
            types(i) = args(i).GetType()
        Next
        Dim caller As New DynamicMethod("CallNative", GetType(EXPORTS.ReturnOfCallbackEnum), types.Append(GetType(IntPtr)).ToArray(), GetType(Native).Module)
        Dim il = caller.GetILGenerator()
        For i = 0 To args.Length
            il.Emit(OpCodes.Ldarg, CShort(i))
        Next
        il.EmitCalli(OpCodes.Calli, CallingConvention.Winapi, GetType(EXPORTS.ReturnOfCallbackEnum), types)
        il.Emit(OpCodes.Ret)
        Try
            Return caller.Invoke(Nothing, args.Append(pCallback).ToArray())
        Finally
            For Each pString In args.OfType(Of IntPtr)()
                Marshal.FreeHGlobal(pString)
            Next
        End Try
    End Function
End Module

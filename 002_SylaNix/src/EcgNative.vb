' Declares two entry points of the native CWECG.dll and runs the denoise routine once for each
' non-Nothing row of a jagged Short array. DenoiseWithDefault validates its input and passes a
' fixed sampling frequency of 1000 to DenoiseRows, which makes the native calls.
Imports System.Runtime.InteropServices

Module EcgNative

    <DllImport("CWECG.dll", EntryPoint:="callEcgDenoise")> _
    Public Function CallEcgDenoise(ByRef ECGin As Int64, ByRef Nin As Int64, ByVal p As Integer, ByRef FS As Double, ByRef CH_N As Int64) As Int64
    End Function

    <DllImport("CWECG.dll", EntryPoint:="callStatus")> _
    Public Function CallStatus(ByVal ECGout As Int64, ByVal Nout As Int64) As Int64
    End Function

    Public Sub DenoiseRows(ByVal demo As Short()(), ByVal fs As Double, ByVal countChannels As Long)
        Dim inSize As Long = 0, derivationSize As Long
        Dim samplingFrequency As Double = fs
        Dim CH_N As Long = countChannels

        For i As Integer = 0 To UBound(demo)
            If demo(i) Is Nothing Then Continue For
            derivationSize = demo(i).Length
            CallEcgDenoise(inSize, derivationSize, SystemHelpers.GetPinnedAddress(demo(i)), samplingFrequency, CH_N)
        Next
    End Sub

    Public Sub DenoiseWithDefault(ByRef demo As Short()(), ByVal countChannels As Long)
        ' Only counts of 1, 2 or 3 reach native code; any other count, or a Nothing array, returns
        ' without doing anything.
        If countChannels > 0 And countChannels < 4 Then
            If demo IsNot Nothing Then
                DenoiseRows(demo, 1000, countChannels)
            End If
        End If
    End Sub

End Module

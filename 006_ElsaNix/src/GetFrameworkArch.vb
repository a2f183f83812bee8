Imports System.Runtime.InteropServices
Public Class GetFrameworkArch
    ''' <summary>
    ''' Reports the operating system's architecture, not this process's, so a 32-bit process on
    ''' 64-bit Windows still gets X64.
    ''' </summary>
    Public Shared Function GetRunArch() As Architecture
        Return RuntimeInformation.OSArchitecture
    End Function
    Public Shared Function GetArchitectureLabel() As String
        Select Case RuntimeInformation.OSArchitecture
            Case Runtime.InteropServices.Architecture.Arm64
                Return StringDecoder.DecodeString887()
            Case Runtime.InteropServices.Architecture.X64
                Return StringDecoder.DecodeString059()
            Case Runtime.InteropServices.Architecture.X86
                Return StringDecoder.DecodeString889()
            Case Runtime.InteropServices.Architecture.Arm
                Return StringDecoder.DecodeString890()
            ' Any other architecture value lands here, so every value gets a label.
            Case Else
                Return StringDecoder.DecodeString891()
        End Select
    End Function
End Class

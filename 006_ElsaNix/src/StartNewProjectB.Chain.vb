Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports System.ServiceModel

Partial Class StartNewProjectB
    ''' <summary>
    ''' Shared, so callers need no form instance; each only forwards to one shared routine.
    ''' </summary>
    Public Shared Sub RunBaseShowInfoFirst()
        BaseShowInfoDetails.InvokeSdkWoRoutine()
    End Sub

    Public Shared Sub RunSystemSetCodeFirst()
        WinFormSystemSet_CodeInfo.RunBaseDetailsOperationB()
    End Sub

    Public Shared Sub RunBaseShowInfoSecond()
        BaseShowInfoDetails.InvokeModuleBhRoutine()
    End Sub

    Public Shared Sub RunSystemSetCodeSecond()
        WinFormSystemSet_CodeInfo.RunBaseDetailsOperationC()
    End Sub

    Public Shared Sub RunBaseShowInfoThird()
        BaseShowInfoDetails.InvokeSdkQcRoutine()
    End Sub

    Public Shared Sub RunSystemSetCodeThird()
        WinFormSystemSet_CodeInfo.RunBaseDetailsOperationD()
    End Sub

    Public Shared Sub RunBaseShowInfoFourth()
        BaseShowInfoDetails.InvokeSdkLyRoutine()
    End Sub

    ''' <summary>
    ''' Runs the same routine as RunBaseShowInfoSecond, so changing that method changes both entry
    ''' points.
    ''' </summary>
    Public Shared Sub RelayBaseShowInfoSecond()
        RunBaseShowInfoSecond()
    End Sub

    Public Shared Sub RunSystemSetCodeFourth()
        WinFormSystemSet_CodeInfo.RunSdkToolCheck()
    End Sub

    ''' <summary>
    ''' Same as RunSystemSetCodeThird, so both names end in RunBaseDetailsOperationD.
    ''' </summary>
    Public Shared Sub RelaySystemSetCodeThird()
        RunSystemSetCodeThird()
    End Sub

    Public Shared Sub RunSystemSetCodeFifth()
        WinFormSystemSet_CodeInfo.RunSdkToolPrepare()
    End Sub

End Class

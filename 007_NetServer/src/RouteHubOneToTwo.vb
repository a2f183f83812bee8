''' <summary>
''' Forwards each parameterless call to exactly one Pipeline7 stage or one Junction action, either
''' directly or through a short chain of these members. RouteHubOne calls the two types itself,
''' except its eighth and tenth members, which reuse its third and sixth. RouteHubTwo mixes direct
''' Pipeline7 calls with calls into RouteHubOne and into its own third and sixth members. No state
''' is kept and no call order is needed. Every call targets an earlier-numbered member or the lower
''' hub, so no chain can loop.
''' </summary>
Public Class RouteHubOne
    Public Shared Sub ForwardFirstOfOne()
        Junction.CloseGate()
    End Sub
    Public Shared Sub ForwardSecondOfOne()
        Pipeline7.MapStage()
    End Sub
    Public Shared Sub ForwardThirdOfOne()
        Junction.SetSpeedLimit()
    End Sub
    Public Shared Sub ForwardFourthOfOne()
        Pipeline7.BufferStage()
    End Sub
    Public Shared Sub ForwardFifthOfOne()
        Junction.RaiseBarrier()
    End Sub
    Public Shared Sub ForwardSixthOfOne()
        Pipeline7.ValidateStage()
    End Sub
    Public Shared Sub ForwardSeventhOfOne()
        Junction.WarnApproach()
    End Sub
    Public Shared Sub ForwardEighthOfOne()
        ' Behaves as the third member, so editing ForwardThirdOfOne also changes what this one
        ' reaches, Junction.SetSpeedLimit.
        ForwardThirdOfOne()
    End Sub
    Public Shared Sub ForwardNinthOfOne()
        Pipeline7.ReadStage()
    End Sub
    Public Shared Sub ForwardTenthOfOne()
        ForwardSixthOfOne()
    End Sub
    Public Shared Sub ForwardEleventhOfOne()
        Pipeline7.ParseStage()
    End Sub
    Public Shared Sub ForwardTwelfthOfOne()
        ' Fourth, twelfth, thirteenth and fourteenth each call Pipeline7.BufferStage separately,
        ' so each can be repointed alone.
        Pipeline7.BufferStage()
    End Sub
    Public Shared Sub ForwardThirteenthOfOne()
        Pipeline7.BufferStage()
    End Sub
    Public Shared Sub ForwardFourteenthOfOne()
        Pipeline7.BufferStage()
    End Sub
End Class

Public Class RouteHubTwo
    Public Shared Sub ForwardFirstOfTwo()
        Pipeline7.MapStage()
    End Sub
    Public Shared Sub ForwardSecondOfTwo()
        RouteHubOne.ForwardSixthOfOne()
    End Sub
    Public Shared Sub ForwardThirdOfTwo()
        Pipeline7.ReduceStage()
    End Sub
    Public Shared Sub ForwardFourthOfTwo()
        RouteHubOne.ForwardNinthOfOne()
    End Sub
    Public Shared Sub ForwardFifthOfTwo()
        Pipeline7.BufferStage()
    End Sub
    Public Shared Sub ForwardSixthOfTwo()
        RouteHubOne.ForwardEleventhOfOne()
    End Sub
    Public Shared Sub ForwardSeventhOfTwo()
        Pipeline7.ValidateStage()
    End Sub
    Public Shared Sub ForwardEighthOfTwo()
        ForwardThirdOfTwo()
    End Sub
    Public Shared Sub ForwardNinthOfTwo()
        RouteHubOne.ForwardFirstOfOne()
    End Sub
    Public Shared Sub ForwardTenthOfTwo()
        ForwardSixthOfTwo()
    End Sub
    Public Shared Sub ForwardEleventhOfTwo()
        RouteHubOne.ForwardThirdOfOne()
    End Sub
    Public Shared Sub ForwardTwelfthOfTwo()
        ' Twelfth to fourteenth all pass through ForwardNinthOfOne to Pipeline7.ReadStage, so
        ' changing that member moves all three.
        RouteHubOne.ForwardNinthOfOne()
    End Sub
    Public Shared Sub ForwardThirteenthOfTwo()
        RouteHubOne.ForwardNinthOfOne()
    End Sub
    Public Shared Sub ForwardFourteenthOfTwo()
        RouteHubOne.ForwardNinthOfOne()
    End Sub
End Class

''' <summary>
''' Adds four more forwarding levels above RouteHubOne and RouteHubTwo, and every member ends,
''' through a finite chain, in exactly one Pipeline7 stage or one Junction action. In each hub the
''' first, third, fifth and seventh members call the hub two levels down. The second, fourth, sixth,
''' ninth and eleventh through fourteenth call the hub one level down, and eighth and tenth reuse
''' the same hub's third and sixth. Calls only point to lower hubs or earlier members, so no cycle
''' can form, and no state or call order is involved. Chains lengthen with each level, so a change
''' low down spreads upward.
''' </summary>
Public Class RouteHubThree
    Public Shared Sub ForwardFirstOfThree()
        RouteHubOne.ForwardSixthOfOne()
    End Sub
    Public Shared Sub ForwardSecondOfThree()
        RouteHubTwo.ForwardSixthOfTwo()
    End Sub
    Public Shared Sub ForwardThirdOfThree()
        RouteHubOne.ForwardSeventhOfOne()
    End Sub
    Public Shared Sub ForwardFourthOfThree()
        RouteHubTwo.ForwardNinthOfTwo()
    End Sub
    Public Shared Sub ForwardFifthOfThree()
        RouteHubOne.ForwardNinthOfOne()
    End Sub
    Public Shared Sub ForwardSixthOfThree()
        ' Resolves via ForwardEleventhOfTwo and ForwardThirdOfOne to Junction.SetSpeedLimit, three
        ' hops.
        RouteHubTwo.ForwardEleventhOfTwo()
    End Sub
    Public Shared Sub ForwardSeventhOfThree()
        RouteHubOne.ForwardEleventhOfOne()
    End Sub
    Public Shared Sub ForwardEighthOfThree()
        ForwardThirdOfThree()
    End Sub
    Public Shared Sub ForwardNinthOfThree()
        RouteHubTwo.ForwardFirstOfTwo()
    End Sub
    Public Shared Sub ForwardTenthOfThree()
        ForwardSixthOfThree()
    End Sub
    Public Shared Sub ForwardEleventhOfThree()
        RouteHubTwo.ForwardThirdOfTwo()
    End Sub
    Public Shared Sub ForwardTwelfthOfThree()
        ' Twelfth to fourteenth all reach Junction.CloseGate through ForwardNinthOfTwo and
        ' ForwardFirstOfOne.
        RouteHubTwo.ForwardNinthOfTwo()
    End Sub
    Public Shared Sub ForwardThirteenthOfThree()
        RouteHubTwo.ForwardNinthOfTwo()
    End Sub
    Public Shared Sub ForwardFourteenthOfThree()
        RouteHubTwo.ForwardNinthOfTwo()
    End Sub
End Class

''' <summary>
''' Fourth level, named RouteHubFour2 and referenced under that name by RouteHubFive and
''' RouteHubSix, so renaming it means updating both.
''' </summary>
Public Class RouteHubFour2
    Public Shared Sub ForwardFirstOfFour()
        RouteHubTwo.ForwardSixthOfTwo()
    End Sub
    Public Shared Sub ForwardSecondOfFour()
        RouteHubThree.ForwardSixthOfThree()
    End Sub
    Public Shared Sub ForwardThirdOfFour()
        RouteHubTwo.ForwardSeventhOfTwo()
    End Sub
    Public Shared Sub ForwardFourthOfFour()
        RouteHubThree.ForwardNinthOfThree()
    End Sub
    Public Shared Sub ForwardFifthOfFour()
        RouteHubTwo.ForwardNinthOfTwo()
    End Sub
    Public Shared Sub ForwardSixthOfFour()
        RouteHubThree.ForwardEleventhOfThree()
    End Sub
    Public Shared Sub ForwardSeventhOfFour()
        RouteHubTwo.ForwardEleventhOfTwo()
    End Sub
    Public Shared Sub ForwardEighthOfFour()
        ForwardThirdOfFour()
    End Sub
    Public Shared Sub ForwardNinthOfFour()
        ' Skips RouteHubTwo: ForwardFirstOfThree goes straight to ForwardSixthOfOne, ending in
        ' Pipeline7.ValidateStage.
        RouteHubThree.ForwardFirstOfThree()
    End Sub
    Public Shared Sub ForwardTenthOfFour()
        ForwardSixthOfFour()
    End Sub
    Public Shared Sub ForwardEleventhOfFour()
        RouteHubThree.ForwardThirdOfThree()
    End Sub
    Public Shared Sub ForwardTwelfthOfFour()
        RouteHubThree.ForwardNinthOfThree()
    End Sub
    Public Shared Sub ForwardThirteenthOfFour()
        RouteHubThree.ForwardNinthOfThree()
    End Sub
    Public Shared Sub ForwardFourteenthOfFour()
        RouteHubThree.ForwardNinthOfThree()
    End Sub
End Class

Public Class RouteHubFive
    Public Shared Sub ForwardFirstOfFive()
        ' Four hops: RouteHubThree sixth, RouteHubTwo eleventh, RouteHubOne third, then
        ' Junction.SetSpeedLimit.
        RouteHubThree.ForwardSixthOfThree()
    End Sub
    Public Shared Sub ForwardSecondOfFive()
        RouteHubFour2.ForwardSixthOfFour()
    End Sub
    Public Shared Sub ForwardThirdOfFive()
        RouteHubThree.ForwardSeventhOfThree()
    End Sub
    Public Shared Sub ForwardFourthOfFive()
        RouteHubFour2.ForwardNinthOfFour()
    End Sub
    Public Shared Sub ForwardFifthOfFive()
        RouteHubThree.ForwardNinthOfThree()
    End Sub
    Public Shared Sub ForwardSixthOfFive()
        ' Reaches Junction.WarnApproach via ForwardEleventhOfFour, ForwardThirdOfThree and
        ' ForwardSeventhOfOne.
        RouteHubFour2.ForwardEleventhOfFour()
    End Sub
    Public Shared Sub ForwardSeventhOfFive()
        RouteHubThree.ForwardEleventhOfThree()
    End Sub
    Public Shared Sub ForwardEighthOfFive()
        ForwardThirdOfFive()
    End Sub
    Public Shared Sub ForwardNinthOfFive()
        RouteHubFour2.ForwardFirstOfFour()
    End Sub
    Public Shared Sub ForwardTenthOfFive()
        ForwardSixthOfFive()
    End Sub
    Public Shared Sub ForwardEleventhOfFive()
        RouteHubFour2.ForwardThirdOfFour()
    End Sub
    Public Shared Sub ForwardTwelfthOfFive()
        RouteHubFour2.ForwardNinthOfFour()
    End Sub
    Public Shared Sub ForwardThirteenthOfFive()
        RouteHubFour2.ForwardNinthOfFour()
    End Sub
    Public Shared Sub ForwardFourteenthOfFive()
        ' Like twelfth and thirteenth, ends in Pipeline7.ValidateStage via ForwardNinthOfFour,
        ' ForwardFirstOfThree and ForwardSixthOfOne.
        RouteHubFour2.ForwardNinthOfFour()
    End Sub
End Class

Public Class RouteHubSix
    Public Shared Sub ForwardFirstOfSix()
        RouteHubFour2.ForwardSixthOfFour()
    End Sub
    Public Shared Sub ForwardSecondOfSix()
        RouteHubFive.ForwardSixthOfFive()
    End Sub
    Public Shared Sub ForwardThirdOfSix()
        RouteHubFour2.ForwardSeventhOfFour()
    End Sub
    Public Shared Sub ForwardFourthOfSix()
        RouteHubFive.ForwardNinthOfFive()
    End Sub
    Public Shared Sub ForwardFifthOfSix()
        ' Ends at Pipeline7.ValidateStage via ForwardNinthOfFour, ForwardFirstOfThree and
        ' ForwardSixthOfOne, the same target that sixth reaches by another path.
        RouteHubFour2.ForwardNinthOfFour()
    End Sub
    Public Shared Sub ForwardSixthOfSix()
        RouteHubFive.ForwardEleventhOfFive()
    End Sub
    Public Shared Sub ForwardSeventhOfSix()
        RouteHubFour2.ForwardEleventhOfFour()
    End Sub
    Public Shared Sub ForwardEighthOfSix()
        ForwardThirdOfSix()
    End Sub
    Public Shared Sub ForwardNinthOfSix()
        RouteHubFive.ForwardFirstOfFive()
    End Sub
    Public Shared Sub ForwardTenthOfSix()
        ' Reuses sixth, so it reaches Pipeline7.ValidateStage through ForwardEleventhOfFive,
        ' ForwardThirdOfFour and ForwardSeventhOfTwo.
        ForwardSixthOfSix()
    End Sub
    Public Shared Sub ForwardEleventhOfSix()
        RouteHubFive.ForwardThirdOfFive()
    End Sub
    Public Shared Sub ForwardTwelfthOfSix()
        RouteHubFive.ForwardNinthOfFive()
    End Sub
    Public Shared Sub ForwardThirteenthOfSix()
        RouteHubFive.ForwardNinthOfFive()
    End Sub
    Public Shared Sub ForwardFourteenthOfSix()
        ' Five hops: ForwardNinthOfFive, ForwardFirstOfFour, ForwardSixthOfTwo and
        ' ForwardEleventhOfOne lead to Pipeline7.ParseStage, as they also do for twelfth and
        ' thirteenth.
        RouteHubFive.ForwardNinthOfFive()
    End Sub
End Class

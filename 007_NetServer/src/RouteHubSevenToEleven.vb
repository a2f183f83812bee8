''' <summary>
''' No member catches anything, so an exception thrown at a Junction or Pipeline7 endpoint passes up
''' through every hub on the route to the outermost caller.
''' </summary>
Public Class RouteHubSeven
    ''' <summary>
    ''' Every hub here follows one layout: First, Third, Fifth and Seventh call the hub two numbers
    ''' down (RouteHubFive here), while Second, Fourth, Sixth, Ninth, Eleventh and Twelfth to
    ''' Fourteenth call the hub one number down. Eighth and Tenth call Third and Sixth of their own
    ''' hub. Every call to another hub lowers the hub number, so no route through these hubs returns
    ''' to a member it already passed.
    ''' </summary>
    Public Shared Sub ForwardFirstOfSeven()
        RouteHubFive.ForwardSixthOfFive()
    End Sub
    ''' <summary>
    ''' Second calls the Sixth of the hub below, which RouteHubEight2.ForwardFirstOfEight also
    ''' calls, so the two share one route from RouteHubSix on. No hub in this document calls any
    ''' Second.
    ''' </summary>
    Public Shared Sub ForwardSecondOfSeven()
        RouteHubSix.ForwardSixthOfSix()
    End Sub
    Public Shared Sub ForwardThirdOfSeven()
        RouteHubFive.ForwardSeventhOfFive()
    End Sub
    Public Shared Sub ForwardFourthOfSeven()
        RouteHubSix.ForwardNinthOfSix()
    End Sub
    Public Shared Sub ForwardFifthOfSeven()
        RouteHubFive.ForwardNinthOfFive()
    End Sub
    Public Shared Sub ForwardSixthOfSeven()
        RouteHubSix.ForwardEleventhOfSix()
    End Sub
    Public Shared Sub ForwardSeventhOfSeven()
        RouteHubFive.ForwardEleventhOfFive()
    End Sub
    ''' <summary>
    ''' Eighth calls Third of its own hub instead of a lower hub, so it follows Third's route with
    ''' one extra frame on the stack. Retargeting Third moves Eighth as well.
    ''' </summary>
    Public Shared Sub ForwardEighthOfSeven()
        ForwardThirdOfSeven()
    End Sub
    ''' <summary>
    ''' Ninth of hub N calls First of hub N−1, and in the hubs here that First calls Sixth of hub
    ''' N−3. For example, RouteHubEight2.ForwardNinthOfEight reaches RouteHubFive.ForwardSixthOfFive
    ''' in two calls.
    ''' </summary>
    Public Shared Sub ForwardNinthOfSeven()
        RouteHubSix.ForwardFirstOfSix()
    End Sub
    ''' <summary>
    ''' Tenth relates to Sixth the way Eighth relates to Third: it adds one stack frame to Sixth's
    ''' route.
    ''' </summary>
    Public Shared Sub ForwardTenthOfSeven()
        ForwardSixthOfSeven()
    End Sub
    Public Shared Sub ForwardEleventhOfSeven()
        RouteHubSix.ForwardThirdOfSix()
    End Sub
    ''' <summary>
    ''' Twelfth, Thirteenth and Fourteenth call the same target as Fourth, so in every hub these
    ''' four end at the same endpoint.
    ''' </summary>
    Public Shared Sub ForwardTwelfthOfSeven()
        RouteHubSix.ForwardNinthOfSix()
    End Sub
    Public Shared Sub ForwardThirteenthOfSeven()
        RouteHubSix.ForwardNinthOfSix()
    End Sub
    Public Shared Sub ForwardFourteenthOfSeven()
        RouteHubSix.ForwardNinthOfSix()
    End Sub
End Class

''' <summary>
''' The five-hub repeat starts only at RouteHubFour2. ForwardNinthOfEight ends at
''' Junction.WarnApproach, while ForwardNinthOfThree, five hubs lower, ends at Pipeline7.MapStage.
''' </summary>
Public Class RouteHubEight2
    Public Shared Sub ForwardFirstOfEight()
        RouteHubSix.ForwardSixthOfSix()
    End Sub
    Public Shared Sub ForwardSecondOfEight()
        RouteHubSeven.ForwardSixthOfSeven()
    End Sub
    Public Shared Sub ForwardThirdOfEight()
        RouteHubSix.ForwardSeventhOfSix()
    End Sub
    Public Shared Sub ForwardFourthOfEight()
        RouteHubSeven.ForwardNinthOfSeven()
    End Sub
    ''' <summary>
    ''' Fifth of hub N calls the same member as Fourth of hub N−1. Here both this member and
    ''' RouteHubSeven's Fourth and Twelfth to Fourteenth call RouteHubSix.ForwardNinthOfSix, so
    ''' those five routes are identical.
    ''' </summary>
    Public Shared Sub ForwardFifthOfEight()
        RouteHubSix.ForwardNinthOfSix()
    End Sub
    Public Shared Sub ForwardSixthOfEight()
        RouteHubSeven.ForwardEleventhOfSeven()
    End Sub
    Public Shared Sub ForwardSeventhOfEight()
        RouteHubSix.ForwardEleventhOfSix()
    End Sub
    Public Shared Sub ForwardEighthOfEight()
        ForwardThirdOfEight()
    End Sub
    ''' <summary>
    ''' Two calls reach a hub five numbers down: RouteHubSeven.ForwardFirstOfSeven, then
    ''' RouteHubFive.ForwardSixthOfFive. RouteHubNine2's Fourth and Twelfth to Fourteenth and
    ''' RouteHubTen's Fifth all pass through this member.
    ''' </summary>
    Public Shared Sub ForwardNinthOfEight()
        RouteHubSeven.ForwardFirstOfSeven()
    End Sub
    Public Shared Sub ForwardTenthOfEight()
        ForwardSixthOfEight()
    End Sub
    Public Shared Sub ForwardEleventhOfEight()
        RouteHubSeven.ForwardThirdOfSeven()
    End Sub
    Public Shared Sub ForwardTwelfthOfEight()
        RouteHubSeven.ForwardNinthOfSeven()
    End Sub
    Public Shared Sub ForwardThirteenthOfEight()
        RouteHubSeven.ForwardNinthOfSeven()
    End Sub
    Public Shared Sub ForwardFourteenthOfEight()
        RouteHubSeven.ForwardNinthOfSeven()
    End Sub
End Class

''' <summary>
''' Matches RouteHubFour2 and RouteHubFourteen2: First ends at Pipeline7.ParseStage, Third at
''' ValidateStage, Sixth at ReduceStage, Seventh at Junction.SetSpeedLimit, Ninth at ValidateStage
''' and Eleventh at Junction.WarnApproach.
''' </summary>
Public Class RouteHubNine2
    ''' <summary>
    ''' Its next hop, RouteHubSeven.ForwardSixthOfSeven, is shared with
    ''' RouteHubEight2.ForwardSecondOfEight and RouteHubSeven.ForwardTenthOfSeven, so changing that
    ''' hop moves all three routes. The call after it goes to RouteHubSix.ForwardEleventhOfSix.
    ''' </summary>
    Public Shared Sub ForwardFirstOfNine()
        RouteHubSeven.ForwardSixthOfSeven()
    End Sub
    Public Shared Sub ForwardSecondOfNine()
        RouteHubEight2.ForwardSixthOfEight()
    End Sub
    Public Shared Sub ForwardThirdOfNine()
        RouteHubSeven.ForwardSeventhOfSeven()
    End Sub
    Public Shared Sub ForwardFourthOfNine()
        RouteHubEight2.ForwardNinthOfEight()
    End Sub
    Public Shared Sub ForwardFifthOfNine()
        RouteHubSeven.ForwardNinthOfSeven()
    End Sub
    Public Shared Sub ForwardSixthOfNine()
        RouteHubEight2.ForwardEleventhOfEight()
    End Sub
    Public Shared Sub ForwardSeventhOfNine()
        RouteHubSeven.ForwardEleventhOfSeven()
    End Sub
    Public Shared Sub ForwardEighthOfNine()
        ForwardThirdOfNine()
    End Sub
    Public Shared Sub ForwardNinthOfNine()
        RouteHubEight2.ForwardFirstOfEight()
    End Sub
    Public Shared Sub ForwardTenthOfNine()
        ForwardSixthOfNine()
    End Sub
    Public Shared Sub ForwardEleventhOfNine()
        RouteHubEight2.ForwardThirdOfEight()
    End Sub
    Public Shared Sub ForwardTwelfthOfNine()
        RouteHubEight2.ForwardNinthOfEight()
    End Sub
    Public Shared Sub ForwardThirteenthOfNine()
        RouteHubEight2.ForwardNinthOfEight()
    End Sub
    Public Shared Sub ForwardFourteenthOfNine()
        RouteHubEight2.ForwardNinthOfEight()
    End Sub
End Class

''' <summary>
''' Matches RouteHubFive and RouteHubFifteen: First ends at Junction.SetSpeedLimit, Third at
''' Pipeline7.ParseStage, Sixth at Junction.WarnApproach, Seventh at Pipeline7.ReduceStage, Ninth at
''' ParseStage and Eleventh at ValidateStage.
''' </summary>
Public Class RouteHubTen
    ''' <summary>
    ''' Three calls reach RouteHubSix: RouteHubEight2's Sixth, RouteHubSeven's Eleventh, then
    ''' RouteHubSix.ForwardThirdOfSix. RouteHubEleven's Ninth and RouteHubTwelve2's Fourth stack on
    ''' top of this same chain.
    ''' </summary>
    Public Shared Sub ForwardFirstOfTen()
        RouteHubEight2.ForwardSixthOfEight()
    End Sub
    Public Shared Sub ForwardSecondOfTen()
        RouteHubNine2.ForwardSixthOfNine()
    End Sub
    Public Shared Sub ForwardThirdOfTen()
        RouteHubEight2.ForwardSeventhOfEight()
    End Sub
    Public Shared Sub ForwardFourthOfTen()
        RouteHubNine2.ForwardNinthOfNine()
    End Sub
    Public Shared Sub ForwardFifthOfTen()
        RouteHubEight2.ForwardNinthOfEight()
    End Sub
    Public Shared Sub ForwardSixthOfTen()
        RouteHubNine2.ForwardEleventhOfNine()
    End Sub
    Public Shared Sub ForwardSeventhOfTen()
        RouteHubEight2.ForwardEleventhOfEight()
    End Sub
    Public Shared Sub ForwardEighthOfTen()
        ForwardThirdOfTen()
    End Sub
    Public Shared Sub ForwardNinthOfTen()
        RouteHubNine2.ForwardFirstOfNine()
    End Sub
    Public Shared Sub ForwardTenthOfTen()
        ForwardSixthOfTen()
    End Sub
    Public Shared Sub ForwardEleventhOfTen()
        RouteHubNine2.ForwardThirdOfNine()
    End Sub
    Public Shared Sub ForwardTwelfthOfTen()
        RouteHubNine2.ForwardNinthOfNine()
    End Sub
    Public Shared Sub ForwardThirteenthOfTen()
        RouteHubNine2.ForwardNinthOfNine()
    End Sub
    Public Shared Sub ForwardFourteenthOfTen()
        RouteHubNine2.ForwardNinthOfNine()
    End Sub
End Class

''' <summary>
''' Higher hubs call only First, Third, Sixth, Seventh, Ninth and Eleventh, and each of those six
''' calls one of the same six in a lower hub. Second, Fourth, Fifth, Eighth, Tenth and Twelfth to
''' Fourteenth each make one call onto that set. So where the six lead in the lowest hubs decides
''' where every member above them ends.
''' </summary>
Public Class RouteHubEleven
    Public Shared Sub ForwardFirstOfEleven()
        ' This route passes RouteHubNine2's Sixth, RouteHubEight2's Eleventh, RouteHubSeven's
        ' Third, RouteHubFive's Seventh, RouteHubThree's Eleventh and RouteHubTwo's Third before
        ' Pipeline7.ReduceStage runs.
        RouteHubNine2.ForwardSixthOfNine()
    End Sub
    Public Shared Sub ForwardSecondOfEleven()
        RouteHubTen.ForwardSixthOfTen()
    End Sub
    Public Shared Sub ForwardThirdOfEleven()
        RouteHubNine2.ForwardSeventhOfNine()
    End Sub
    Public Shared Sub ForwardFourthOfEleven()
        RouteHubTen.ForwardNinthOfTen()
    End Sub
    Public Shared Sub ForwardFifthOfEleven()
        RouteHubNine2.ForwardNinthOfNine()
    End Sub
    Public Shared Sub ForwardSixthOfEleven()
        RouteHubTen.ForwardEleventhOfTen()
    End Sub
    Public Shared Sub ForwardSeventhOfEleven()
        RouteHubNine2.ForwardEleventhOfNine()
    End Sub
    Public Shared Sub ForwardEighthOfEleven()
        ForwardThirdOfEleven()
    End Sub
    Public Shared Sub ForwardNinthOfEleven()
        RouteHubTen.ForwardFirstOfTen()
    End Sub
    Public Shared Sub ForwardTenthOfEleven()
        ForwardSixthOfEleven()
    End Sub
    Public Shared Sub ForwardEleventhOfEleven()
        RouteHubTen.ForwardThirdOfTen()
    End Sub
    Public Shared Sub ForwardTwelfthOfEleven()
        RouteHubTen.ForwardNinthOfTen()
    End Sub
    Public Shared Sub ForwardThirteenthOfEleven()
        RouteHubTen.ForwardNinthOfTen()
    End Sub
    Public Shared Sub ForwardFourteenthOfEleven()
        RouteHubTen.ForwardNinthOfTen()
    End Sub
End Class

''' <summary>
''' Matches RouteHubSeven and RouteHubSeventeen: First ends at Junction.WarnApproach, Third at
''' Pipeline7.ReduceStage, Sixth at ParseStage, Seventh at ValidateStage, Ninth at ReduceStage and
''' Eleventh at Junction.SetSpeedLimit.
''' </summary>
Public Class RouteHubTwelve2
    ''' <summary>
    ''' Four calls reach RouteHubSix: RouteHubTen's Sixth, RouteHubNine2's Eleventh,
    ''' RouteHubEight2's Third and then RouteHubSix.ForwardSeventhOfSix. RouteHubThirteen2's Ninth
    ''' and RouteHubFourteen2's Fourth sit on top of this chain.
    ''' </summary>
    Public Shared Sub ForwardFirstOfTwelve()
        RouteHubTen.ForwardSixthOfTen()
    End Sub
    Public Shared Sub ForwardSecondOfTwelve()
        RouteHubEleven.ForwardSixthOfEleven()
    End Sub
    ''' <summary>
    ''' Four calls reach RouteHubFive.ForwardSeventhOfFive through RouteHubTen's Seventh,
    ''' RouteHubEight2's Eleventh and RouteHubSeven's Third. RouteHubThirteen2's Eleventh,
    ''' RouteHubSixteen's First and RouteHubSeventeen's Ninth all run down through this member.
    ''' </summary>
    Public Shared Sub ForwardThirdOfTwelve()
        RouteHubTen.ForwardSeventhOfTen()
    End Sub
    Public Shared Sub ForwardFourthOfTwelve()
        RouteHubEleven.ForwardNinthOfEleven()
    End Sub
    Public Shared Sub ForwardFifthOfTwelve()
        RouteHubTen.ForwardNinthOfTen()
    End Sub
    Public Shared Sub ForwardSixthOfTwelve()
        RouteHubEleven.ForwardEleventhOfEleven()
    End Sub
    Public Shared Sub ForwardSeventhOfTwelve()
        RouteHubTen.ForwardEleventhOfTen()
    End Sub
    Public Shared Sub ForwardEighthOfTwelve()
        ForwardThirdOfTwelve()
    End Sub
    ''' <summary>
    ''' Adds one call above RouteHubEleven.ForwardFirstOfEleven. Fourth, Twelfth, Thirteenth and
    ''' Fourteenth of RouteHubThirteen2 and Fifth of RouteHubFourteen2 all call this member, so
    ''' changing its target moves all five.
    ''' </summary>
    Public Shared Sub ForwardNinthOfTwelve()
        RouteHubEleven.ForwardFirstOfEleven()
    End Sub
    Public Shared Sub ForwardTenthOfTwelve()
        ForwardSixthOfTwelve()
    End Sub
    Public Shared Sub ForwardEleventhOfTwelve()
        RouteHubEleven.ForwardThirdOfEleven()
    End Sub
    Public Shared Sub ForwardTwelfthOfTwelve()
        RouteHubEleven.ForwardNinthOfEleven()
    End Sub
    Public Shared Sub ForwardThirteenthOfTwelve()
        RouteHubEleven.ForwardNinthOfEleven()
    End Sub
    Public Shared Sub ForwardFourteenthOfTwelve()
        RouteHubEleven.ForwardNinthOfEleven()
    End Sub
End Class

''' <summary>
''' Matches RouteHubEight2 and RouteHubEighteen2: First ends at Pipeline7.ValidateStage, Third at
''' Junction.WarnApproach, Sixth at Junction.SetSpeedLimit, Seventh at Pipeline7.ParseStage, Ninth
''' at WarnApproach and Eleventh at ReduceStage.
''' </summary>
Public Class RouteHubThirteen2
    ''' <summary>
    ''' Drops of two, one, one, two and two hub numbers take this route from hub 13 to
    ''' RouteHubFive.ForwardEleventhOfFive in five calls. The first four go to RouteHubEleven's
    ''' Sixth, RouteHubTen's Eleventh, RouteHubNine2's Third and RouteHubSeven's Seventh.
    ''' </summary>
    Public Shared Sub ForwardFirstOfThirteen()
        RouteHubEleven.ForwardSixthOfEleven()
    End Sub
    Public Shared Sub ForwardSecondOfThirteen()
        RouteHubTwelve2.ForwardSixthOfTwelve()
    End Sub
    Public Shared Sub ForwardThirdOfThirteen()
        RouteHubEleven.ForwardSeventhOfEleven()
    End Sub
    Public Shared Sub ForwardFourthOfThirteen()
        RouteHubTwelve2.ForwardNinthOfTwelve()
    End Sub
    Public Shared Sub ForwardFifthOfThirteen()
        RouteHubEleven.ForwardNinthOfEleven()
    End Sub
    ''' <summary>
    ''' Goes through RouteHubTwelve2's Eleventh, RouteHubEleven's Third, RouteHubNine2's Seventh and
    ''' RouteHubSeven's Eleventh, then calls RouteHubSix.ForwardThirdOfSix. Tenth here, Second of
    ''' RouteHubFourteen2 and First of RouteHubFifteen all call this member, so they share its
    ''' route.
    ''' </summary>
    Public Shared Sub ForwardSixthOfThirteen()
        RouteHubTwelve2.ForwardEleventhOfTwelve()
    End Sub
    Public Shared Sub ForwardSeventhOfThirteen()
        RouteHubEleven.ForwardEleventhOfEleven()
    End Sub
    Public Shared Sub ForwardEighthOfThirteen()
        ForwardThirdOfThirteen()
    End Sub
    Public Shared Sub ForwardNinthOfThirteen()
        ' This route runs through RouteHubTwelve2's First, RouteHubTen's Sixth, RouteHubNine2's
        ' Eleventh, RouteHubEight2's Third, RouteHubSix's Seventh, RouteHubFour2's Eleventh,
        ' RouteHubThree's Third and RouteHubOne's Seventh to reach Junction.WarnApproach.
        RouteHubTwelve2.ForwardFirstOfTwelve()
    End Sub
    Public Shared Sub ForwardTenthOfThirteen()
        ForwardSixthOfThirteen()
    End Sub
    Public Shared Sub ForwardEleventhOfThirteen()
        RouteHubTwelve2.ForwardThirdOfTwelve()
    End Sub
    Public Shared Sub ForwardTwelfthOfThirteen()
        RouteHubTwelve2.ForwardNinthOfTwelve()
    End Sub
    Public Shared Sub ForwardThirteenthOfThirteen()
        RouteHubTwelve2.ForwardNinthOfTwelve()
    End Sub
    Public Shared Sub ForwardFourteenthOfThirteen()
        RouteHubTwelve2.ForwardNinthOfTwelve()
    End Sub
End Class

''' <summary>
''' This hub is ten above RouteHubFour2 and five above RouteHubNine2, so its First, Third, Sixth,
''' Seventh, Ninth and Eleventh end where theirs do. For example, ForwardEleventhOfFourteen ends at
''' Junction.WarnApproach.
''' </summary>
Public Class RouteHubFourteen2
    ''' <summary>
    ''' Reaches RouteHubSix.ForwardEleventhOfSix in five calls, through RouteHubTwelve2's Sixth,
    ''' RouteHubEleven's Eleventh, RouteHubTen's Third and RouteHubEight2's Seventh.
    ''' RouteHubFifteen's Ninth follows this path too, and through it so do RouteHubSixteen's Fourth
    ''' and Twelfth to Fourteenth.
    ''' </summary>
    Public Shared Sub ForwardFirstOfFourteen()
        RouteHubTwelve2.ForwardSixthOfTwelve()
    End Sub
    Public Shared Sub ForwardSecondOfFourteen()
        RouteHubThirteen2.ForwardSixthOfThirteen()
    End Sub
    Public Shared Sub ForwardThirdOfFourteen()
        RouteHubTwelve2.ForwardSeventhOfTwelve()
    End Sub
    Public Shared Sub ForwardFourthOfFourteen()
        RouteHubThirteen2.ForwardNinthOfThirteen()
    End Sub
    Public Shared Sub ForwardFifthOfFourteen()
        RouteHubTwelve2.ForwardNinthOfTwelve()
    End Sub
    Public Shared Sub ForwardSixthOfFourteen()
        RouteHubThirteen2.ForwardEleventhOfThirteen()
    End Sub
    Public Shared Sub ForwardSeventhOfFourteen()
        RouteHubTwelve2.ForwardEleventhOfTwelve()
    End Sub
    Public Shared Sub ForwardEighthOfFourteen()
        ForwardThirdOfFourteen()
    End Sub
    ''' <summary>
    ''' Adds one call above the five-call route of RouteHubThirteen2.ForwardFirstOfThirteen to
    ''' RouteHubFive.ForwardEleventhOfFive. RouteHubFifteen's Fourth and Twelfth to Fourteenth and
    ''' RouteHubSixteen's Fifth all call this member.
    ''' </summary>
    Public Shared Sub ForwardNinthOfFourteen()
        RouteHubThirteen2.ForwardFirstOfThirteen()
    End Sub
    Public Shared Sub ForwardTenthOfFourteen()
        ForwardSixthOfFourteen()
    End Sub
    Public Shared Sub ForwardEleventhOfFourteen()
        RouteHubThirteen2.ForwardThirdOfThirteen()
    End Sub
    Public Shared Sub ForwardTwelfthOfFourteen()
        RouteHubThirteen2.ForwardNinthOfThirteen()
    End Sub
    Public Shared Sub ForwardThirteenthOfFourteen()
        RouteHubThirteen2.ForwardNinthOfThirteen()
    End Sub
    Public Shared Sub ForwardFourteenthOfFourteen()
        RouteHubThirteen2.ForwardNinthOfThirteen()
    End Sub
End Class

''' <summary>
''' ForwardSixthOfFifteen, which both RouteHubSixteen and RouteHubSeventeen call, ends at
''' Junction.WarnApproach. ForwardNinthOfFifteen ends at Pipeline7.ParseStage, as RouteHubFive's and
''' RouteHubTen's Ninth do.
''' </summary>
Public Class RouteHubFifteen
    Public Shared Sub ForwardFirstOfFifteen()
        RouteHubThirteen2.ForwardSixthOfThirteen()
    End Sub
    Public Shared Sub ForwardSecondOfFifteen()
        RouteHubFourteen2.ForwardSixthOfFourteen()
    End Sub
    Public Shared Sub ForwardThirdOfFifteen()
        RouteHubThirteen2.ForwardSeventhOfThirteen()
    End Sub
    Public Shared Sub ForwardFourthOfFifteen()
        RouteHubFourteen2.ForwardNinthOfFourteen()
    End Sub
    Public Shared Sub ForwardFifthOfFifteen()
        RouteHubThirteen2.ForwardNinthOfThirteen()
    End Sub
    ''' <summary>
    ''' Six calls reach RouteHubSix.ForwardSeventhOfSix, through RouteHubFourteen2's Eleventh,
    ''' RouteHubThirteen2's Third, RouteHubEleven's Seventh, RouteHubNine2's Eleventh and
    ''' RouteHubEight2's Third. Through RouteHubSeventeen's First, this member is also a shared hop
    ''' for RouteHubEighteen2's Ninth and for RouteHubNineteen2's Fourth and Twelfth to Fourteenth.
    ''' </summary>
    Public Shared Sub ForwardSixthOfFifteen()
        RouteHubFourteen2.ForwardEleventhOfFourteen()
    End Sub
    Public Shared Sub ForwardSeventhOfFifteen()
        RouteHubThirteen2.ForwardEleventhOfThirteen()
    End Sub
    Public Shared Sub ForwardEighthOfFifteen()
        ForwardThirdOfFifteen()
    End Sub
    Public Shared Sub ForwardNinthOfFifteen()
        RouteHubFourteen2.ForwardFirstOfFourteen()
    End Sub
    Public Shared Sub ForwardTenthOfFifteen()
        ForwardSixthOfFifteen()
    End Sub
    Public Shared Sub ForwardEleventhOfFifteen()
        RouteHubFourteen2.ForwardThirdOfFourteen()
    End Sub
    Public Shared Sub ForwardTwelfthOfFifteen()
        RouteHubFourteen2.ForwardNinthOfFourteen()
    End Sub
    Public Shared Sub ForwardThirteenthOfFifteen()
        RouteHubFourteen2.ForwardNinthOfFourteen()
    End Sub
    Public Shared Sub ForwardFourteenthOfFifteen()
        RouteHubFourteen2.ForwardNinthOfFourteen()
    End Sub
End Class

''' <summary>
''' Matches RouteHubSix and RouteHubEleven: First ends at Pipeline7.ReduceStage, Third at
''' Junction.SetSpeedLimit, Sixth at ValidateStage, Seventh at Junction.WarnApproach, Ninth at
''' SetSpeedLimit and Eleventh at Pipeline7.ParseStage.
''' </summary>
Public Class RouteHubSixteen
    ''' <summary>
    ''' Seven calls reach RouteHubFive.ForwardSeventhOfFive: RouteHubFourteen2's Sixth,
    ''' RouteHubThirteen2's Eleventh, then RouteHubTwelve2.ForwardThirdOfTwelve and its four-call
    ''' chain. RouteHubSeventeen's Ninth and RouteHubEighteen2's Fourth stack on top of this route.
    ''' </summary>
    Public Shared Sub ForwardFirstOfSixteen()
        RouteHubFourteen2.ForwardSixthOfFourteen()
    End Sub
    Public Shared Sub ForwardSecondOfSixteen()
        RouteHubFifteen.ForwardSixthOfFifteen()
    End Sub
    Public Shared Sub ForwardThirdOfSixteen()
        RouteHubFourteen2.ForwardSeventhOfFourteen()
    End Sub
    Public Shared Sub ForwardFourthOfSixteen()
        RouteHubFifteen.ForwardNinthOfFifteen()
    End Sub
    Public Shared Sub ForwardFifthOfSixteen()
        RouteHubFourteen2.ForwardNinthOfFourteen()
    End Sub
    Public Shared Sub ForwardSixthOfSixteen()
        RouteHubFifteen.ForwardEleventhOfFifteen()
    End Sub
    Public Shared Sub ForwardSeventhOfSixteen()
        RouteHubFourteen2.ForwardEleventhOfFourteen()
    End Sub
    Public Shared Sub ForwardEighthOfSixteen()
        ForwardThirdOfSixteen()
    End Sub
    Public Shared Sub ForwardNinthOfSixteen()
        RouteHubFifteen.ForwardFirstOfFifteen()
    End Sub
    Public Shared Sub ForwardTenthOfSixteen()
        ForwardSixthOfSixteen()
    End Sub
    Public Shared Sub ForwardEleventhOfSixteen()
        RouteHubFifteen.ForwardThirdOfFifteen()
    End Sub
    Public Shared Sub ForwardTwelfthOfSixteen()
        RouteHubFifteen.ForwardNinthOfFifteen()
    End Sub
    Public Shared Sub ForwardThirteenthOfSixteen()
        RouteHubFifteen.ForwardNinthOfFifteen()
    End Sub
    Public Shared Sub ForwardFourteenthOfSixteen()
        RouteHubFifteen.ForwardNinthOfFifteen()
    End Sub
End Class

''' <summary>
''' Each call to another hub lowers the hub number by one or two. So a route from this hub needs at
''' least five such calls to reach RouteHubSeven (17 − 7 = 10, and 10 ÷ 2 = 5) and at most ten.
''' ForwardThirdOfSeventeen takes six, because its drops are two, two, one, two, two and one.
''' </summary>
Public Class RouteHubSeventeen
    Public Shared Sub ForwardFirstOfSeventeen()
        RouteHubFifteen.ForwardSixthOfFifteen()
    End Sub
    Public Shared Sub ForwardSecondOfSeventeen()
        RouteHubSixteen.ForwardSixthOfSixteen()
    End Sub
    Public Shared Sub ForwardThirdOfSeventeen()
        ' This route passes RouteHubFifteen's Seventh, RouteHubThirteen2's Eleventh,
        ' RouteHubTwelve2's Third, RouteHubTen's Seventh, RouteHubEight2's Eleventh,
        ' RouteHubSeven's Third, RouteHubFive's Seventh, RouteHubThree's Eleventh and
        ' RouteHubTwo's Third, then reaches Pipeline7.ReduceStage.
        RouteHubFifteen.ForwardSeventhOfFifteen()
    End Sub
    Public Shared Sub ForwardFourthOfSeventeen()
        RouteHubSixteen.ForwardNinthOfSixteen()
    End Sub
    Public Shared Sub ForwardFifthOfSeventeen()
        RouteHubFifteen.ForwardNinthOfFifteen()
    End Sub
    Public Shared Sub ForwardSixthOfSeventeen()
        RouteHubSixteen.ForwardEleventhOfSixteen()
    End Sub
    Public Shared Sub ForwardSeventhOfSeventeen()
        RouteHubFifteen.ForwardEleventhOfFifteen()
    End Sub
    Public Shared Sub ForwardEighthOfSeventeen()
        ForwardThirdOfSeventeen()
    End Sub
    Public Shared Sub ForwardNinthOfSeventeen()
        RouteHubSixteen.ForwardFirstOfSixteen()
    End Sub
    Public Shared Sub ForwardTenthOfSeventeen()
        ForwardSixthOfSeventeen()
    End Sub
    Public Shared Sub ForwardEleventhOfSeventeen()
        RouteHubSixteen.ForwardThirdOfSixteen()
    End Sub
    Public Shared Sub ForwardTwelfthOfSeventeen()
        RouteHubSixteen.ForwardNinthOfSixteen()
    End Sub
    Public Shared Sub ForwardThirteenthOfSeventeen()
        RouteHubSixteen.ForwardNinthOfSixteen()
    End Sub
    Public Shared Sub ForwardFourteenthOfSeventeen()
        RouteHubSixteen.ForwardNinthOfSixteen()
    End Sub
End Class

''' <summary>
''' Matches RouteHubThirteen2 for First, Third, Sixth, Seventh, Ninth and Eleventh, so Eighth ends
''' at Junction.WarnApproach through Third.
''' </summary>
Public Class RouteHubEighteen2
    ''' <summary>
    ''' Eight calls reach RouteHubFive.ForwardEleventhOfFive, through RouteHubSixteen's Sixth,
    ''' RouteHubFifteen's Eleventh, RouteHubFourteen2's Third, RouteHubTwelve2's Seventh,
    ''' RouteHubTen's Eleventh, RouteHubNine2's Third and RouteHubSeven's Seventh.
    ''' RouteHubSeventeen's Second and RouteHubSixteen's Tenth share this member's first hop.
    ''' </summary>
    Public Shared Sub ForwardFirstOfEighteen()
        RouteHubSixteen.ForwardSixthOfSixteen()
    End Sub
    Public Shared Sub ForwardSecondOfEighteen()
        RouteHubSeventeen.ForwardSixthOfSeventeen()
    End Sub
    Public Shared Sub ForwardThirdOfEighteen()
        RouteHubSixteen.ForwardSeventhOfSixteen()
    End Sub
    Public Shared Sub ForwardFourthOfEighteen()
        RouteHubSeventeen.ForwardNinthOfSeventeen()
    End Sub
    Public Shared Sub ForwardFifthOfEighteen()
        RouteHubSixteen.ForwardNinthOfSixteen()
    End Sub
    Public Shared Sub ForwardSixthOfEighteen()
        RouteHubSeventeen.ForwardEleventhOfSeventeen()
    End Sub
    Public Shared Sub ForwardSeventhOfEighteen()
        RouteHubSixteen.ForwardEleventhOfSixteen()
    End Sub
    Public Shared Sub ForwardEighthOfEighteen()
        ForwardThirdOfEighteen()
    End Sub
    Public Shared Sub ForwardNinthOfEighteen()
        RouteHubSeventeen.ForwardFirstOfSeventeen()
    End Sub
    Public Shared Sub ForwardTenthOfEighteen()
        ForwardSixthOfEighteen()
    End Sub
    Public Shared Sub ForwardEleventhOfEighteen()
        RouteHubSeventeen.ForwardThirdOfSeventeen()
    End Sub
    Public Shared Sub ForwardTwelfthOfEighteen()
        RouteHubSeventeen.ForwardNinthOfSeventeen()
    End Sub
    Public Shared Sub ForwardThirteenthOfEighteen()
        RouteHubSeventeen.ForwardNinthOfSeventeen()
    End Sub
    Public Shared Sub ForwardFourteenthOfEighteen()
        RouteHubSeventeen.ForwardNinthOfSeventeen()
    End Sub
End Class

''' <summary>
''' Every member here ends at one of five endpoints. First ends at Pipeline7.ParseStage; Second and
''' Seventh at Junction.SetSpeedLimit; Third, Eighth and Ninth at ValidateStage; Fifth, Sixth and
''' Tenth at ReduceStage; and Fourth, Eleventh and Twelfth to Fourteenth at Junction.WarnApproach.
''' </summary>
Public Class RouteHubNineteen2
    ''' <summary>
    ''' Eight calls reach RouteHubSix.ForwardEleventhOfSix, through RouteHubSeventeen's Sixth,
    ''' RouteHubSixteen's Eleventh, RouteHubFifteen's Third and RouteHubThirteen2's Seventh. It then
    ''' joins the route of RouteHubFourteen2.ForwardFirstOfFourteen at
    ''' RouteHubEleven.ForwardEleventhOfEleven.
    ''' </summary>
    Public Shared Sub ForwardFirstOfNineteen()
        RouteHubSeventeen.ForwardSixthOfSeventeen()
    End Sub
    Public Shared Sub ForwardSecondOfNineteen()
        ' This route passes twelve hub members, down through RouteHubOne's Third, before
        ' Junction.SetSpeedLimit runs, so retargeting any one of them moves it.
        RouteHubEighteen2.ForwardSixthOfEighteen()
    End Sub
    Public Shared Sub ForwardThirdOfNineteen()
        RouteHubSeventeen.ForwardSeventhOfSeventeen()
    End Sub
    Public Shared Sub ForwardFourthOfNineteen()
        RouteHubEighteen2.ForwardNinthOfEighteen()
    End Sub
    Public Shared Sub ForwardFifthOfNineteen()
        RouteHubSeventeen.ForwardNinthOfSeventeen()
    End Sub
    Public Shared Sub ForwardSixthOfNineteen()
        RouteHubEighteen2.ForwardEleventhOfEighteen()
    End Sub
    Public Shared Sub ForwardSeventhOfNineteen()
        RouteHubSeventeen.ForwardEleventhOfSeventeen()
    End Sub
    ''' <summary>
    ''' Through Third, this member reaches RouteHubSeventeen.ForwardSeventhOfSeventeen. That route
    ''' meets the route of RouteHubEighteen2.ForwardFirstOfEighteen at
    ''' RouteHubFifteen.ForwardEleventhOfFifteen, so Third, Eighth and Ninth here finish along the
    ''' same calls.
    ''' </summary>
    Public Shared Sub ForwardEighthOfNineteen()
        ForwardThirdOfNineteen()
    End Sub
    Public Shared Sub ForwardNinthOfNineteen()
        RouteHubEighteen2.ForwardFirstOfEighteen()
    End Sub
    Public Shared Sub ForwardTenthOfNineteen()
        ForwardSixthOfNineteen()
    End Sub
    Public Shared Sub ForwardEleventhOfNineteen()
        RouteHubEighteen2.ForwardThirdOfEighteen()
    End Sub
    ''' <summary>
    ''' Fourth and Twelfth to Fourteenth share RouteHubEighteen2's Ninth, which goes through
    ''' RouteHubSeventeen's First into RouteHubFifteen.ForwardSixthOfFifteen.
    ''' </summary>
    Public Shared Sub ForwardTwelfthOfNineteen()
        RouteHubEighteen2.ForwardNinthOfEighteen()
    End Sub
    Public Shared Sub ForwardThirteenthOfNineteen()
        RouteHubEighteen2.ForwardNinthOfEighteen()
    End Sub
    Public Shared Sub ForwardFourteenthOfNineteen()
        RouteHubEighteen2.ForwardNinthOfEighteen()
    End Sub
End Class

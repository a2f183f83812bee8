' Routes parameterless calls through nineteen stateless router classes of fourteen Shared Subs
' each, where every Sub makes exactly one call and stores, returns or passes on nothing.
' PrimaryRouter4 and SecondaryRouter4 end the chains in Notifier7 or Listener methods. Every later
' class calls only into the one or two classes just before it, or into a lower-numbered member of
' itself. Because calls only go downward, no chain can loop, and each entry resolves to one fixed
' end call after a bounded number of hops. No Sub catches anything, so whatever the end call
' throws reaches the outermost caller unchanged. Retargeting a low router silently changes the end
' call of every higher router that reaches it.
Imports System.Security.Cryptography
Imports DevExpress.Charts.Model
Imports NetConfig
Imports MultiLangDll.ClsMultiLang
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports System.IO
Imports Microsoft.Win32
Imports System.Runtime.CompilerServices
Imports Newtonsoft.Json.Linq
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

''' <summary>
''' Bottom layer. Notifier7 receives the calls from One, Three, Five and Seven; Listener receives
''' those from Two, Four, Six, Nine and Eleven to Fourteen; Eight and Ten re-enter Three and Six.
''' Together with SecondaryRouter4's direct Listener calls, this gives ten distinct end targets, and
''' every chain in the file finishes at one of them.
''' </summary>
Public Class PrimaryRouter4

    '######################################################################################
    '# Function
    '######################################################################################

    '-IMG 1st PATH
    Public Shared Sub ForwardPrimaryOne()
        ' Within this file only SecondaryRouter4.ForwardSecondaryNine calls this, and
        ' TertiaryRouter Four, Twelve to Fourteen and QuaternaryRouter Five reach it through that.
        ' All of them therefore end at NotifyPublisherThree.
        Notifier7.NotifyPublisherThree()
    End Sub

    Public Shared Sub ForwardPrimaryTwo() '- 20200727 //추가 - 다국어 4
        ' Nothing else in this file routes into this Sub; SecondaryRouter4.ForwardSecondaryOne
        ' calls ListenNotifierThree directly instead of going through here.
        Listener.ListenNotifierThree()
    End Sub

    '-IMG 2nd PATH 
    Public Shared Sub ForwardPrimaryThree()
        ' ForwardPrimaryEight and SecondaryRouter4.ForwardSecondaryEleven call this. Through the
        ' latter, NotifyEmitterFour becomes the end call of many higher routers, starting with
        ' TertiaryRouter.ForwardTertiarySix.
        Notifier7.NotifyEmitterFour()
    End Sub

    Public Shared Sub ForwardPrimaryFour() '- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardPrimaryTwelve to Fourteen and as
        ' SecondaryRouter4.ForwardSecondaryFive, but each reaches ListenNotifierFour on its own,
        ' so retargeting one leaves the others alone.
        Listener.ListenNotifierFour()
    End Sub

    '-IMG 3rd PATH
    Public Shared Sub ForwardPrimaryFive()
        ' This is the only place in the file that calls NotifyPublisherFour, and no other router
        ' here calls this Sub.
        Notifier7.NotifyPublisherFour()
    End Sub

    Public Shared Sub ForwardPrimarySix() '-- 20200727 //추가 - 다국어 4
        ' Called by SecondaryRouter4 Two, ForwardPrimaryTen and TertiaryRouter One. Through
        ' TertiaryRouter One it feeds QuaternaryRouter Nine, so ListenNotifierFive stays reachable
        ' from the upper layers.
        Listener.ListenNotifierFive()
    End Sub

    Public Shared Sub ForwardPrimarySeven()
        ' Reached from TertiaryRouter Three, then QuaternaryRouter Eleven and QuinaryRouter4 Six.
        ' NotifyPublisherFive is one of the five end calls that every router from SenaryRouter3
        ' upward resolves to.
        Notifier7.NotifyPublisherFive()
    End Sub

    '-LANG KOR
    Public Shared Sub ForwardPrimaryEight()
        ' Runs exactly what ForwardPrimaryThree runs, one hop later. Every class in this file
        ' pairs Eight with its own Three and Ten with its own Six in the same way.
        ForwardPrimaryThree()
    End Sub

    Public Shared Sub ForwardPrimaryNine() '- 20200727 //추가 - 다국어 4
        ' ListenPublisherOne is reached only through this Sub. Its callers here are
        ' SecondaryRouter4 Four and Twelve to Fourteen and TertiaryRouter Five, and nothing above
        ' those reaches them.
        Listener.ListenPublisherOne()
    End Sub

    '-LANG ENG
    Public Shared Sub ForwardPrimaryTen()
        ' Two hops, through ForwardPrimarySix, to ListenNotifierFive.
        ForwardPrimarySix()
    End Sub

    Public Shared Sub ForwardPrimaryEleven() '- 20200727 //추가 - 다국어 4
        ' Called by SecondaryRouter4 Six and TertiaryRouter Seven. Those feed QuaternaryRouter One
        ' and QuinaryRouter4 Three, which carry ListenPublisherTwo up to the top layer.
        Listener.ListenPublisherTwo()
    End Sub

    '-NO IMPLEMENTED GENERIC
    Public Shared Sub ForwardPrimaryTwelve() '- 20200727 //추가 - 다국어 4
        ' Twelve, Thirteen and Fourteen share one target today but are separate entry points, so
        ' each can be retargeted without touching the others.
        Listener.ListenNotifierFour()
    End Sub

    Public Shared Sub ForwardPrimaryThirteen() '--20230615
        ' Same end call as ForwardPrimaryTwelve and ForwardPrimaryFour.
        Listener.ListenNotifierFour()
    End Sub

    Public Shared Sub ForwardPrimaryFourteen() '20230720
        ' Same end call as ForwardPrimaryTwelve and Thirteen.
        Listener.ListenNotifierFour()
    End Sub


End Class

''' <summary>
''' Second layer, and the first to use the slot layout that every later class keeps. One, Three,
''' Five and Seven go straight to Listener. Two, Four and Six call PrimaryRouter4 Six, Nine and
''' Eleven. Nine and Eleven call its One and Three. Twelve to Fourteen call its Nine. Eight and Ten
''' re-enter Three and Six.
''' </summary>
Public Class SecondaryRouter4

    '######################################################################################
    '# Label Global
    '######################################################################################
    Public Shared Sub ForwardSecondaryOne() '- 20200727 //추가 - 다국어 4
        ' Called by TertiaryRouter Nine, and through that by QuaternaryRouter Four and Twelve to
        ' Fourteen and by QuinaryRouter4 Five. Nothing above those layers ends at
        ' ListenNotifierThree.
        Listener.ListenNotifierThree()
    End Sub

    Public Shared Sub ForwardSecondaryTwo()
        ' Two hops, through PrimaryRouter4 Six, to ListenNotifierFive.
        PrimaryRouter4.ForwardPrimarySix()
    End Sub


    '######################################################################################
    '# LABEL PATH 
    '######################################################################################
    Public Shared Sub ForwardSecondaryThree() '- 20200727 //추가 - 다국어 4
        ' The only call to ListenPublisherFour in the file. It is still the end call of many
        ' top-layer routers, which reach it through TertiaryRouter Eleven and QuaternaryRouter
        ' Six.
        Listener.ListenPublisherFour()
    End Sub

    Public Shared Sub ForwardSecondaryFour()
        ' Two hops, through PrimaryRouter4 Nine, to ListenPublisherOne.
        PrimaryRouter4.ForwardPrimaryNine()
    End Sub


    '######################################################################################
    '# LABEL DEPT 
    '######################################################################################
    Public Shared Sub ForwardSecondaryFive() '- 20200825
        ' Calls ListenNotifierFour directly rather than through PrimaryRouter4 Four or Twelve, so
        ' a change to those does not affect this Sub.
        Listener.ListenNotifierFour()
    End Sub


    '######################################################################################
    '# LABEL MAIN MENU
    '######################################################################################
    Public Shared Sub ForwardSecondarySix() '- 20200727 //추가 - 다국어 4
        ' Through PrimaryRouter4 Eleven to ListenPublisherTwo. Called by ForwardSecondaryTen,
        ' TertiaryRouter Two and QuaternaryRouter One.
        PrimaryRouter4.ForwardPrimaryEleven()
    End Sub

    Public Shared Sub ForwardSecondarySeven() '- 20200727 //추가 - 다국어 4 
        ' Reaches ListenNotifierFive in one hop, while ForwardSecondaryTwo reaches the same method
        ' in two. QuaternaryRouter Three and, through it, QuinaryRouter4 Eleven build on this Sub.
        Listener.ListenNotifierFive()
    End Sub


    '######################################################################################
    '# LABEL MAIN MENU PROJECT SETTING
    '######################################################################################
    Public Shared Sub ForwardSecondaryEight() '-- 20200804 //추가 - 다국어 4
        ' Runs ForwardSecondaryThree, so it ends at ListenPublisherFour.
        ForwardSecondaryThree()
    End Sub


    '######################################################################################
    '# LABEL MAIN TAB PROJECT
    '######################################################################################
    Public Shared Sub ForwardSecondaryNine() '- 20200727 //추가 - 다국어 4
        ' Through PrimaryRouter4 One to NotifyPublisherThree. TertiaryRouter Four and Twelve to
        ' Fourteen and QuaternaryRouter Five depend on this target.
        PrimaryRouter4.ForwardPrimaryOne()
    End Sub

    Public Shared Sub ForwardSecondaryTen() '- 20200727 //추가 - 다국어 4
        ' Three calls deep: ForwardSecondarySix, then PrimaryRouter4 Eleven, then
        ' ListenPublisherTwo.
        ForwardSecondarySix()
    End Sub

    Public Shared Sub ForwardSecondaryEleven() '-- 20200727 //추가 - 다국어 4
        ' Through PrimaryRouter4 Three to NotifyEmitterFour. Called by TertiaryRouter Six and
        ' QuaternaryRouter Seven.
        PrimaryRouter4.ForwardPrimaryThree()
    End Sub

    Public Shared Sub ForwardSecondaryTwelve() '- 20200727 //추가 - 다국어 4
        ' All three of Twelve to Fourteen, like ForwardSecondaryFour, end at ListenPublisherOne
        ' through PrimaryRouter4 Nine.
        PrimaryRouter4.ForwardPrimaryNine()
    End Sub

    Public Shared Sub ForwardSecondaryThirteen() '-- 20200728 //추가 - 다국어 4
        ' Same chain as ForwardSecondaryTwelve.
        PrimaryRouter4.ForwardPrimaryNine()
    End Sub

    Public Shared Sub ForwardSecondaryFourteen() '-- 20200728 //추가 - 다국어 4
        ' Same chain as ForwardSecondaryTwelve.
        PrimaryRouter4.ForwardPrimaryNine()
    End Sub

End Class

''' <summary>
''' From this class on, every class wires its slots the same way. One, Three, Five and Seven call
''' Six, Seven, Nine and Eleven of the class two steps back. Two, Four and Six call Six, Nine and
''' Eleven of the class one step back. Nine, Eleven and Twelve to Fourteen call One, Three and Nine
''' of the class one step back. Eight and Ten re-enter Three and Six. Here, two back is
''' PrimaryRouter4 and one back is SecondaryRouter4.
''' </summary>
Public Class TertiaryRouter

    '######################################################################################
    '# Label Setting
    '######################################################################################
    Public Shared Sub ForwardTertiaryOne() '-- 20200727 //추가 - 다국어 4
        ' Ends at ListenNotifierFive through PrimaryRouter4 Six. QuaternaryRouter Nine relies on
        ' this Sub.
        PrimaryRouter4.ForwardPrimarySix()
    End Sub

    Public Shared Sub ForwardTertiaryTwo() '- 20200727 //추가 - 다국어 4
        ' Three calls deep to ListenPublisherTwo: SecondaryRouter4 Six, then PrimaryRouter4
        ' Eleven.
        SecondaryRouter4.ForwardSecondarySix()
    End Sub

    Public Shared Sub ForwardTertiaryThree() '- 20200727 //추가 - 다국어 4
        ' Through PrimaryRouter4 Seven to NotifyPublisherFive. Called by ForwardTertiaryEight and
        ' QuaternaryRouter Eleven.
        PrimaryRouter4.ForwardPrimarySeven()
    End Sub

    Public Shared Sub ForwardTertiaryFour() '-- 20200727 //추가 - 다국어 4
        ' Ends at NotifyPublisherThree through SecondaryRouter4 Nine and PrimaryRouter4 One.
        SecondaryRouter4.ForwardSecondaryNine()
    End Sub

    Public Shared Sub ForwardTertiaryFive() '-- 20200825
        ' Ends at ListenPublisherOne through PrimaryRouter4 Nine.
        PrimaryRouter4.ForwardPrimaryNine()
    End Sub


    '######################################################################################
    '-- Label Setting Master Link - Dept
    '######################################################################################
    Public Shared Sub ForwardTertiarySix() '- 20200727 //추가 - 다국어 4
        ' Three calls to NotifyEmitterFour: SecondaryRouter4 Eleven, then PrimaryRouter4 Three.
        ' Called by ForwardTertiaryTen, QuaternaryRouter Two and QuinaryRouter4 One.
        SecondaryRouter4.ForwardSecondaryEleven()
    End Sub

    '######################################################################################
    '# LABEL SETTING TX
    '######################################################################################
    Public Shared Sub ForwardTertiarySeven() '- 20200727 //추가 - 다국어 4
        ' Through PrimaryRouter4 Eleven to ListenPublisherTwo. QuinaryRouter4 Three depends on it.
        PrimaryRouter4.ForwardPrimaryEleven()
    End Sub

    Public Shared Sub ForwardTertiaryEight() '- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardTertiaryThree, NotifyPublisherFive.
        ForwardTertiaryThree()
    End Sub

    Public Shared Sub ForwardTertiaryNine() '-- 20200727 //추가 - 다국어 4
        ' Through SecondaryRouter4 One to ListenNotifierThree. Called by QuaternaryRouter Four and
        ' Twelve to Fourteen and by QuinaryRouter4 Five.
        SecondaryRouter4.ForwardSecondaryOne()
    End Sub

    Public Shared Sub ForwardTertiaryTen() '-- 20200727 //추가 - 다국어 4
        ' Four calls deep, through ForwardTertiarySix, to NotifyEmitterFour.
        ForwardTertiarySix()
    End Sub

    Public Shared Sub ForwardTertiaryEleven() '-- 20200727 //추가 - 다국어 4 
        ' Through SecondaryRouter4 Three to ListenPublisherFour. QuaternaryRouter Six and
        ' QuinaryRouter4 Seven depend on it.
        SecondaryRouter4.ForwardSecondaryThree()
    End Sub

    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardTertiaryTwelve()
        ' Twelve to Fourteen repeat ForwardTertiaryFour's chain and end at NotifyPublisherThree.
        SecondaryRouter4.ForwardSecondaryNine()
    End Sub

    Public Shared Sub ForwardTertiaryThirteen()
        ' Same chain as ForwardTertiaryTwelve.
        SecondaryRouter4.ForwardSecondaryNine()
    End Sub

    Public Shared Sub ForwardTertiaryFourteen()
        ' Same chain as ForwardTertiaryTwelve.
        SecondaryRouter4.ForwardSecondaryNine()
    End Sub

End Class
''' <summary>
''' One back is TertiaryRouter and two back is SecondaryRouter4. Chains here still reach
''' ListenNotifierThree (Four, Twelve to Fourteen) and NotifyPublisherThree (Five), which no class
''' above QuinaryRouter4 reaches.
''' </summary>
Public Class QuaternaryRouter

    '######################################################################################
    '# LABEL SETTING GLOBAL
    '######################################################################################
    Public Shared Sub ForwardQuaternaryOne() ' 20200727 //추가 - 다국어 4
        ' SecondaryRouter4 Six, then PrimaryRouter4 Eleven, then ListenPublisherTwo.
        ' QuinaryRouter4 Nine builds on this Sub.
        SecondaryRouter4.ForwardSecondarySix()
    End Sub

    Public Shared Sub ForwardQuaternaryTwo() '-- 20200727 //추가 - 다국어 4
        ' Four calls to NotifyEmitterFour, through TertiaryRouter Six.
        TertiaryRouter.ForwardTertiarySix()
    End Sub

    Public Shared Sub ForwardQuaternaryThree() '-- 20200727 //추가 - 다국어 4
        ' Through SecondaryRouter4 Seven to ListenNotifierFive. Called by ForwardQuaternaryEight
        ' and QuinaryRouter4 Eleven.
        SecondaryRouter4.ForwardSecondarySeven()
    End Sub


    '######################################################################################
    '# LABEL SETTING GLOBAL DEPT 
    '######################################################################################
    Public Shared Sub ForwardQuaternaryFour() '-- 20200803
        ' TertiaryRouter Nine, then SecondaryRouter4 One, then ListenNotifierThree.
        TertiaryRouter.ForwardTertiaryNine()
    End Sub


    '######################################################################################
    '# LABEL SETTING MAIN MENU
    '######################################################################################
    Public Shared Sub ForwardQuaternaryFive() '-- 20200804 //추가 - 다국어 4
        ' Ends at NotifyPublisherThree through SecondaryRouter4 Nine.
        SecondaryRouter4.ForwardSecondaryNine()
    End Sub

    '######################################################################################
    '# LABEL SETTING TREE
    '######################################################################################
    Public Shared Sub ForwardQuaternarySix() '- 20200727 //추가 - 다국어 4
        ' TertiaryRouter Eleven, then SecondaryRouter4 Three, then ListenPublisherFour. Called by
        ' ForwardQuaternaryTen, QuinaryRouter4 Two and SenaryRouter3 One.
        TertiaryRouter.ForwardTertiaryEleven()
    End Sub

    Public Shared Sub ForwardQuaternarySeven() '- 20200727 //추가 - 다국어 4
        ' Through SecondaryRouter4 Eleven to NotifyEmitterFour. SenaryRouter3 Three depends on it.
        SecondaryRouter4.ForwardSecondaryEleven()
    End Sub

    Public Shared Sub ForwardQuaternaryEight() '- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardQuaternaryThree, ListenNotifierFive.
        ForwardQuaternaryThree()
    End Sub

    Public Shared Sub ForwardQuaternaryNine() '- 20200727 //추가 - 다국어 4
        ' Through TertiaryRouter One and PrimaryRouter4 Six to ListenNotifierFive. Called by
        ' QuinaryRouter4 Four and Twelve to Fourteen and by SenaryRouter3 Five.
        TertiaryRouter.ForwardTertiaryOne()
    End Sub

    Public Shared Sub ForwardQuaternaryTen() '- 20200727 //추가 - 다국어 4   ' 20200803 수정
        ' Same end call as ForwardQuaternarySix, ListenPublisherFour.
        ForwardQuaternarySix()
    End Sub

    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardQuaternaryEleven()
        ' Through TertiaryRouter Three and PrimaryRouter4 Seven to NotifyPublisherFive.
        ' QuinaryRouter4 Six and SenaryRouter3 Seven depend on it.
        TertiaryRouter.ForwardTertiaryThree()
    End Sub

    Public Shared Sub ForwardQuaternaryTwelve()
        ' Twelve to Fourteen share ForwardQuaternaryFour's end call, ListenNotifierThree.
        TertiaryRouter.ForwardTertiaryNine()
    End Sub

    Public Shared Sub ForwardQuaternaryThirteen()
        ' Same chain as ForwardQuaternaryTwelve.
        TertiaryRouter.ForwardTertiaryNine()
    End Sub

    Public Shared Sub ForwardQuaternaryFourteen()
        ' Same chain as ForwardQuaternaryTwelve.
        TertiaryRouter.ForwardTertiaryNine()
    End Sub


End Class

''' <summary>
''' One back is QuaternaryRouter and two back is TertiaryRouter. ForwardQuinaryFive is the highest
''' router in the file that ends at ListenNotifierThree; nothing above reaches it.
''' </summary>
Public Class QuinaryRouter4

    '######################################################################################
    '# LABEL SET GLOBAL
    '######################################################################################
    Public Shared Sub ForwardQuinaryOne() '-- 20200727 //추가 - 다국어 4
        ' TertiaryRouter Six, then SecondaryRouter4 Eleven, then PrimaryRouter4 Three, ending at
        ' NotifyEmitterFour. SenaryRouter3 Nine builds on this Sub.
        TertiaryRouter.ForwardTertiarySix()
    End Sub

    Public Shared Sub ForwardQuinaryTwo()
        ' Ends at ListenPublisherFour through QuaternaryRouter Six.
        QuaternaryRouter.ForwardQuaternarySix()
    End Sub

    Public Shared Sub ForwardQuinaryThree() '- 20200727 //추가 - 다국어 4
        ' Through TertiaryRouter Seven and PrimaryRouter4 Eleven to ListenPublisherTwo. Called by
        ' ForwardQuinaryEight and SenaryRouter3 Eleven.
        TertiaryRouter.ForwardTertiarySeven()
    End Sub

    Public Shared Sub ForwardQuinaryFour() '- 20200727 //추가 - 다국어 4
        ' Ends at ListenNotifierFive through QuaternaryRouter Nine.
        QuaternaryRouter.ForwardQuaternaryNine()
    End Sub

    Public Shared Sub ForwardQuinaryFive() '-- 20200727 //추가 - 다국어 4
        ' Through TertiaryRouter Nine to ListenNotifierThree.
        TertiaryRouter.ForwardTertiaryNine()
    End Sub

    Public Shared Sub ForwardQuinarySix() '- 20200727 //추가 - 다국어 4
        ' Four hops: QuaternaryRouter Eleven, TertiaryRouter Three, PrimaryRouter4 Seven,
        ' NotifyPublisherFive. Called by ForwardQuinaryTen, SenaryRouter3 Two and SeptenaryRouter
        ' One.
        QuaternaryRouter.ForwardQuaternaryEleven()
    End Sub

    Public Shared Sub ForwardQuinarySeven() '-- 20200727 //추가 - 다국어 4
        ' Through TertiaryRouter Eleven to ListenPublisherFour. SeptenaryRouter Three depends on
        ' it.
        TertiaryRouter.ForwardTertiaryEleven()
    End Sub

    Public Shared Sub ForwardQuinaryEight() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardQuinaryThree, ListenPublisherTwo.
        ForwardQuinaryThree()
    End Sub

    Public Shared Sub ForwardQuinaryNine() '-- 20200727 //추가 - 다국어 4
        ' QuaternaryRouter One, SecondaryRouter4 Six, PrimaryRouter4 Eleven, ListenPublisherTwo.
        ' Called by SenaryRouter3 Four and Twelve to Fourteen and by SeptenaryRouter Five.
        QuaternaryRouter.ForwardQuaternaryOne()
    End Sub

    Public Shared Sub ForwardQuinaryTen() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardQuinarySix, NotifyPublisherFive.
        ForwardQuinarySix()
    End Sub

    '######################################################################################
    '# LABEL SET PATH
    '######################################################################################
    Public Shared Sub ForwardQuinaryEleven() '- 20200727 //추가 - 다국어 4
        ' Through QuaternaryRouter Three and SecondaryRouter4 Seven to ListenNotifierFive.
        ' SenaryRouter3 Six and SeptenaryRouter Seven depend on it.
        QuaternaryRouter.ForwardQuaternaryThree()
    End Sub

    '######################################################################################
    '# LABEL SET DEPT 
    '######################################################################################

    Public Shared Sub ForwardQuinaryTwelve() '- 20200728 //추가 - 다국어 4
        ' Twelve to Fourteen repeat ForwardQuinaryFour's chain to ListenNotifierFive.
        QuaternaryRouter.ForwardQuaternaryNine()
    End Sub

    Public Shared Sub ForwardQuinaryThirteen() '- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardQuinaryTwelve.
        QuaternaryRouter.ForwardQuaternaryNine()
    End Sub

    Public Shared Sub ForwardQuinaryFourteen() '-- 20200728 //추가 - 다국어 4
        ' Same chain as ForwardQuinaryTwelve.
        QuaternaryRouter.ForwardQuaternaryNine()
    End Sub


End Class

''' <summary>
''' One back is QuinaryRouter4 and two back is QuaternaryRouter. From here upward only five end
''' calls remain reachable: NotifyEmitterFour, NotifyPublisherFive, ListenNotifierFive,
''' ListenPublisherTwo and ListenPublisherFour. The per-slot end calls then repeat every five
''' classes, so UndenaryRouter4 and SedenaryRouter2 end where this class does, slot for slot.
''' </summary>
Public Class SenaryRouter3
    '######################################################################################
    '# LABEL MAIN TAB POPUP
    '######################################################################################
    Public Shared Sub ForwardSenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Four calls to ListenPublisherFour: QuaternaryRouter Six, TertiaryRouter Eleven,
        ' SecondaryRouter4 Three. SeptenaryRouter Nine builds on this Sub.
        QuaternaryRouter.ForwardQuaternarySix()
    End Sub

    Public Shared Sub ForwardSenaryTwo() ' 20200727 //추가 - 다국어 4
        ' Five calls to NotifyPublisherFive, through QuinaryRouter4 Six.
        QuinaryRouter4.ForwardQuinarySix()
    End Sub

    Public Shared Sub ForwardSenaryThree() '- 20200727 //추가 - 다국어 4
        ' Through QuaternaryRouter Seven to NotifyEmitterFour. Called by ForwardSenaryEight and
        ' SeptenaryRouter Eleven.
        QuaternaryRouter.ForwardQuaternarySeven()
    End Sub

    Public Shared Sub ForwardSenaryFour() '- 20200727 //추가 - 다국어 4
        ' Ends at ListenPublisherTwo through QuinaryRouter4 Nine.
        QuinaryRouter4.ForwardQuinaryNine()
    End Sub

    Public Shared Sub ForwardSenaryFive() ' 20200728 //추가 - 다국어 4
        ' Ends at ListenNotifierFive through QuaternaryRouter Nine.
        QuaternaryRouter.ForwardQuaternaryNine()
    End Sub

    Public Shared Sub ForwardSenarySix()
        ' Through QuinaryRouter4 Eleven to ListenNotifierFive. Called by ForwardSenaryTen,
        ' SeptenaryRouter Two and OctonaryRouter One.
        QuinaryRouter4.ForwardQuinaryEleven()
    End Sub

    '######################################################################################
    '# LABEL MAIN TAB PATH - LIST GRID
    '######################################################################################
    Public Shared Sub ForwardSenarySeven() '- 20200727 //추가 - 다국어 4
        ' Through QuaternaryRouter Eleven to NotifyPublisherFive. OctonaryRouter Three depends on
        ' it.
        QuaternaryRouter.ForwardQuaternaryEleven()
    End Sub


    '######################################################################################
    '# LABEL MAIN TAB DEPT  - LIST GRID
    '######################################################################################
    Public Shared Sub ForwardSenaryEight()
        ' Same end call as ForwardSenaryThree, NotifyEmitterFour.
        ForwardSenaryThree()
    End Sub

    '######################################################################################
    '# LABEL MAIN BAR
    '######################################################################################
    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardSenaryNine()
        ' Through QuinaryRouter4 One to NotifyEmitterFour. Called by SeptenaryRouter Four and
        ' Twelve to Fourteen and by OctonaryRouter Five.
        QuinaryRouter4.ForwardQuinaryOne()
    End Sub

    Public Shared Sub ForwardSenaryTen()
        ' Same end call as ForwardSenarySix, ListenNotifierFive.
        ForwardSenarySix()
    End Sub


    '######################################################################################
    '# TAB PROJECT
    '######################################################################################
    Public Shared Sub ForwardSenaryEleven() '- 20200727 //추가 - 다국어 4
        ' Through QuinaryRouter4 Three to ListenPublisherTwo. SeptenaryRouter Six and
        ' OctonaryRouter Seven depend on it.
        QuinaryRouter4.ForwardQuinaryThree()
    End Sub

    '######################################################################################
    '# TAP CALENDAR
    '######################################################################################
    Public Shared Sub ForwardSenaryTwelve() '- 20200727 //추가 - 다국어 4
        ' Twelve to Fourteen share ForwardSenaryFour's end call, ListenPublisherTwo.
        QuinaryRouter4.ForwardQuinaryNine()
    End Sub

    Public Shared Sub ForwardSenaryThirteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardSenaryTwelve.
        QuinaryRouter4.ForwardQuinaryNine()
    End Sub

    '######################################################################################
    '# TAB EMP
    '######################################################################################
    Public Shared Sub ForwardSenaryFourteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardSenaryTwelve.
        QuinaryRouter4.ForwardQuinaryNine()
    End Sub


End Class

''' <summary>
''' One back is SenaryRouter3 and two back is QuinaryRouter4. Slot for slot, this class ends where
''' DuodenaryRouter3 and SeptendenaryRouter2 do.
''' </summary>
Public Class SeptenaryRouter

    '######################################################################################
    '# LABEL COMMON - TAB POPUP
    '######################################################################################

    Public Shared Sub ForwardSeptenaryOne() ' 20200727 //추가 - 다국어 4
        ' Through QuinaryRouter4 Six to NotifyPublisherFive. OctonaryRouter Nine builds on this
        ' Sub.
        QuinaryRouter4.ForwardQuinarySix()
    End Sub

    Public Shared Sub ForwardSeptenaryTwo() '- 20200727 //추가 - 다국어 4
        ' Through SenaryRouter3 Six to ListenNotifierFive.
        SenaryRouter3.ForwardSenarySix()
    End Sub

    Public Shared Sub ForwardSeptenaryThree() '- 20200727 //추가 - 다국어 4
        ' Through QuinaryRouter4 Seven to ListenPublisherFour. Called by ForwardSeptenaryEight and
        ' OctonaryRouter Eleven.
        QuinaryRouter4.ForwardQuinarySeven()
    End Sub


    Public Shared Sub ForwardSeptenaryFour()
        ' Through SenaryRouter3 Nine to NotifyEmitterFour.
        SenaryRouter3.ForwardSenaryNine()
    End Sub

    Public Shared Sub ForwardSeptenaryFive()
        ' Through QuinaryRouter4 Nine to ListenPublisherTwo.
        QuinaryRouter4.ForwardQuinaryNine()
    End Sub

    '######################################################################################
    '# TAB CALENDAR
    '######################################################################################
    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardSeptenarySix()
        ' Through SenaryRouter3 Eleven to ListenPublisherTwo. Called by ForwardSeptenaryTen,
        ' OctonaryRouter Two and NonaryRouter2 One.
        SenaryRouter3.ForwardSenaryEleven()
    End Sub

    Public Shared Sub ForwardSeptenarySeven() '- 20200727 //추가 - 다국어 4
        ' Through QuinaryRouter4 Eleven to ListenNotifierFive. NonaryRouter2 Three depends on it.
        QuinaryRouter4.ForwardQuinaryEleven()
    End Sub

    '######################################################################################
    '# COMMON PATH
    '######################################################################################
    Public Shared Sub ForwardSeptenaryEight() '- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardSeptenaryThree, ListenPublisherFour.
        ForwardSeptenaryThree()
    End Sub

    Public Shared Sub ForwardSeptenaryNine() '- 20200727 //추가 - 다국어 4
        ' Through SenaryRouter3 One to ListenPublisherFour. Called by OctonaryRouter Four and
        ' Twelve to Fourteen and by NonaryRouter2 Five.
        SenaryRouter3.ForwardSenaryOne()
    End Sub

    Public Shared Sub ForwardSeptenaryTen() '- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardSeptenarySix, ListenPublisherTwo.
        ForwardSeptenarySix()
    End Sub

    Public Shared Sub ForwardSeptenaryEleven() '- 20200727 //추가 - 다국어 4
        ' Through SenaryRouter3 Three to NotifyEmitterFour. OctonaryRouter Six and NonaryRouter2
        ' Seven depend on it.
        SenaryRouter3.ForwardSenaryThree()
    End Sub

    Public Shared Sub ForwardSeptenaryTwelve() '- 20200727 //추가 - 다국어 4
        ' Twelve to Fourteen share ForwardSeptenaryFour's end call, NotifyEmitterFour.
        SenaryRouter3.ForwardSenaryNine()
    End Sub
    Public Shared Sub ForwardSeptenaryThirteen()
        ' Same chain as ForwardSeptenaryTwelve.
        SenaryRouter3.ForwardSenaryNine()
    End Sub

    Public Shared Sub ForwardSeptenaryFourteen()
        ' Same chain as ForwardSeptenaryTwelve.
        SenaryRouter3.ForwardSenaryNine()
    End Sub

End Class

''' <summary>
''' One back is SeptenaryRouter and two back is SenaryRouter3. End calls match TredenaryRouter and
''' OctodenaryRouter slot for slot.
''' </summary>
Public Class OctonaryRouter

    '######################################################################################
    '# LABEL COMMON - TAB POPUP
    '######################################################################################
    Public Shared Sub ForwardOctonaryOne() '- 20200727 //추가 - 다국어 4
        ' Through SenaryRouter3 Six to ListenNotifierFive. NonaryRouter2 Nine builds on this Sub.
        SenaryRouter3.ForwardSenarySix()
    End Sub

    Public Shared Sub ForwardOctonaryTwo()

        ' Through SeptenaryRouter Six to ListenPublisherTwo.
        SeptenaryRouter.ForwardSeptenarySix()
    End Sub
    Public Shared Sub ForwardOctonaryThree() '- 20200727 //추가 - 다국어 4
        ' Through SenaryRouter3 Seven to NotifyPublisherFive. Called by ForwardOctonaryEight and
        ' NonaryRouter2 Eleven.
        SenaryRouter3.ForwardSenarySeven()
    End Sub

    Public Shared Sub ForwardOctonaryFour() '- 20200727 //추가 - 다국어 4
        ' Through SeptenaryRouter Nine to ListenPublisherFour.
        SeptenaryRouter.ForwardSeptenaryNine()
    End Sub

    Public Shared Sub ForwardOctonaryFive() '- 20200727 //추가 - 다국어 4
        ' Through SenaryRouter3 Nine to NotifyEmitterFour.
        SenaryRouter3.ForwardSenaryNine()
    End Sub

    '######################################################################################
    '# TAP DEPT - PATH
    '######################################################################################
    Public Shared Sub ForwardOctonarySix() '-- 20200727 //추가 - 다국어 4
        ' Through SeptenaryRouter Eleven to NotifyEmitterFour. Called by ForwardOctonaryTen,
        ' NonaryRouter2 Two and DenaryRouter4 One.
        SeptenaryRouter.ForwardSeptenaryEleven()
    End Sub

    '######################################################################################
    '# TAP PROJECT
    '######################################################################################
    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardOctonarySeven()
        ' Through SenaryRouter3 Eleven to ListenPublisherTwo. DenaryRouter4 Three depends on it.
        SenaryRouter3.ForwardSenaryEleven()
    End Sub

    Public Shared Sub ForwardOctonaryEight()
        ' Same end call as ForwardOctonaryThree, NotifyPublisherFive.
        ForwardOctonaryThree() '2022.11.07
    End Sub

    Public Shared Sub ForwardOctonaryNine() '- 20200727 //추가 - 다국어 4
        ' Through SeptenaryRouter One to NotifyPublisherFive. Called by NonaryRouter2 Four and
        ' Twelve to Fourteen and by DenaryRouter4 Five.
        SeptenaryRouter.ForwardSeptenaryOne()
    End Sub

    Public Shared Sub ForwardOctonaryTen() '- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardOctonarySix, NotifyEmitterFour.
        ForwardOctonarySix()
    End Sub

    Public Shared Sub ForwardOctonaryEleven()
        ' Through SeptenaryRouter Three to ListenPublisherFour. NonaryRouter2 Six and
        ' DenaryRouter4 Seven depend on it.
        SeptenaryRouter.ForwardSeptenaryThree()
    End Sub

    Public Shared Sub ForwardOctonaryTwelve() '- 20200727 //추가 - 다국어 4
        ' Twelve to Fourteen share ForwardOctonaryFour's end call, ListenPublisherFour.
        SeptenaryRouter.ForwardSeptenaryNine()
    End Sub

    '######################################################################################
    '# TAP CALENDAR
    '######################################################################################
    Public Shared Sub ForwardOctonaryThirteen() '- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardOctonaryTwelve.
        SeptenaryRouter.ForwardSeptenaryNine()
    End Sub

    '######################################################################################
    '# TAP EMP
    '######################################################################################
    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardOctonaryFourteen()
        ' Same chain as ForwardOctonaryTwelve.
        SeptenaryRouter.ForwardSeptenaryNine()
    End Sub
End Class

''' <summary>
''' One back is OctonaryRouter and two back is SeptenaryRouter. End calls match QuattuordenaryRouter
''' and NovemdenaryRouter slot for slot.
''' </summary>
Public Class NonaryRouter2

    '######################################################################################
    '# LABEL COMMON - PATH
    '######################################################################################

    Public Shared Sub ForwardNonaryOne() ' 20200727 //추가 - 다국어 4
        ' Through SeptenaryRouter Six to ListenPublisherTwo. DenaryRouter4 Nine builds on this
        ' Sub.
        SeptenaryRouter.ForwardSeptenarySix()
    End Sub

    Public Shared Sub ForwardNonaryTwo() '- 20200727 //추가 - 다국어 4
        ' Through OctonaryRouter Six to NotifyEmitterFour.
        OctonaryRouter.ForwardOctonarySix()
    End Sub

    Public Shared Sub ForwardNonaryThree() '- 20200727 //추가 - 다국어 4
        ' Through SeptenaryRouter Seven to ListenNotifierFive. Called by ForwardNonaryEight and
        ' DenaryRouter4 Eleven.
        SeptenaryRouter.ForwardSeptenarySeven()
    End Sub

    Public Shared Sub ForwardNonaryFour() '-- 20200727 //추가 - 다국어 4
        ' Through OctonaryRouter Nine to NotifyPublisherFive.
        OctonaryRouter.ForwardOctonaryNine()
    End Sub
    Public Shared Sub ForwardNonaryFive() '-- 20200727 //추가 - 다국어 4
        ' Through SeptenaryRouter Nine to ListenPublisherFour.
        SeptenaryRouter.ForwardSeptenaryNine()
    End Sub
    Public Shared Sub ForwardNonarySix() '-- 20200727 //추가 - 다국어 4
        ' Through OctonaryRouter Eleven to ListenPublisherFour. Called by ForwardNonaryTen,
        ' DenaryRouter4 Two and UndenaryRouter4 One.
        OctonaryRouter.ForwardOctonaryEleven()
    End Sub

    '######################################################################################
    '# LABEL COMMON 
    '######################################################################################
    Public Shared Sub ForwardNonarySeven() '- 20200727 //추가 - 다국어 4
        ' Through SeptenaryRouter Eleven to NotifyEmitterFour. UndenaryRouter4 Three depends on
        ' it.
        SeptenaryRouter.ForwardSeptenaryEleven()
    End Sub

    '######################################################################################
    '# TAB PROGRESS
    '######################################################################################
    Public Shared Sub ForwardNonaryEight() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardNonaryThree, ListenNotifierFive.
        ForwardNonaryThree()
    End Sub

    '######################################################################################
    '# TAB DEPT
    '######################################################################################
    Public Shared Sub ForwardNonaryNine() '-- 20200727 //추가 - 다국어 4
        ' Through OctonaryRouter One to ListenNotifierFive. Called by DenaryRouter4 Four and
        ' Twelve to Fourteen and by UndenaryRouter4 Five.
        OctonaryRouter.ForwardOctonaryOne()
    End Sub

    '######################################################################################
    '# TAB PROJECT 
    '######################################################################################
    Public Shared Sub ForwardNonaryTen() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardNonarySix, ListenPublisherFour.
        ForwardNonarySix()
    End Sub

    '######################################################################################
    '# TAB CALENDAR
    '######################################################################################
    Public Shared Sub ForwardNonaryEleven() '- 20200727 //추가 - 다국어 4
        ' Through OctonaryRouter Three to NotifyPublisherFive. DenaryRouter4 Six and
        ' UndenaryRouter4 Seven depend on it.
        OctonaryRouter.ForwardOctonaryThree()
    End Sub

    Public Shared Sub ForwardNonaryTwelve() '- 20200727 //추가 - 다국어 4
        ' Twelve to Fourteen share ForwardNonaryFour's end call, NotifyPublisherFive.
        OctonaryRouter.ForwardOctonaryNine()
    End Sub

    Public Shared Sub ForwardNonaryThirteen() '- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardNonaryTwelve.
        OctonaryRouter.ForwardOctonaryNine()
    End Sub

    '######################################################################################
    '# TAB EMP
    '######################################################################################
    Public Shared Sub ForwardNonaryFourteen() '- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardNonaryTwelve.
        OctonaryRouter.ForwardOctonaryNine()
    End Sub

End Class

''' <summary>
''' One back is NonaryRouter2 and two back is OctonaryRouter. End calls match QuindenaryRouter3 slot
''' for slot.
''' </summary>
Public Class DenaryRouter4
    '######################################################################################
    '# LABEL COMMON - POPUP
    '######################################################################################
    Public Shared Sub ForwardDenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Through OctonaryRouter Six to NotifyEmitterFour. UndenaryRouter4 Nine builds on this
        ' Sub.
        OctonaryRouter.ForwardOctonarySix()
    End Sub

    Public Shared Sub ForwardDenaryTwo() '-- 20200727 //추가 - 다국어 4
        ' Through NonaryRouter2 Six to ListenPublisherFour.
        NonaryRouter2.ForwardNonarySix()
    End Sub

    Public Shared Sub ForwardDenaryThree() '- 20200727 //추가 - 다국어 4
        ' Through OctonaryRouter Seven to ListenPublisherTwo. Called by ForwardDenaryEight and
        ' UndenaryRouter4 Eleven.
        OctonaryRouter.ForwardOctonarySeven()
    End Sub

    Public Shared Sub ForwardDenaryFour() '- 20200727 //추가 - 다국어 4
        ' Through NonaryRouter2 Nine to ListenNotifierFive.
        NonaryRouter2.ForwardNonaryNine()
    End Sub

    Public Shared Sub ForwardDenaryFive() '-- 20200727 //추가 - 다국어 4
        ' Through OctonaryRouter Nine to NotifyPublisherFive.
        OctonaryRouter.ForwardOctonaryNine()
    End Sub

    Public Shared Sub ForwardDenarySix() '-- 20200727 //추가 - 다국어 4
        ' Through NonaryRouter2 Eleven to NotifyPublisherFive. Called by ForwardDenaryTen,
        ' UndenaryRouter4 Two and DuodenaryRouter3 One.
        NonaryRouter2.ForwardNonaryEleven()
    End Sub

    '######################################################################################
    '# COMMON PATH
    '######################################################################################
    Public Shared Sub ForwardDenarySeven() '- 20200727 //추가 - 다국어 4
        ' Through OctonaryRouter Eleven to ListenPublisherFour. DuodenaryRouter3 Three depends on
        ' it.
        OctonaryRouter.ForwardOctonaryEleven()
    End Sub

    Public Shared Sub ForwardDenaryEight() ' - 20200803
        ' Same end call as ForwardDenaryThree, ListenPublisherTwo.
        ForwardDenaryThree()
    End Sub

    Public Shared Sub ForwardDenaryNine() '- 20200727 //추가 - 다국어 4
        ' Through NonaryRouter2 One to ListenPublisherTwo. Called by UndenaryRouter4 Four and
        ' Twelve to Fourteen and by DuodenaryRouter3 Five.
        NonaryRouter2.ForwardNonaryOne()
    End Sub

    Public Shared Sub ForwardDenaryTen() '-- 20200728 //추가 - 다국어 4
        ' Same end call as ForwardDenarySix, NotifyPublisherFive.
        ForwardDenarySix()
    End Sub

    Public Shared Sub ForwardDenaryEleven() '-- 20200727 //추가 - 다국어 4
        ' Through NonaryRouter2 Three to ListenNotifierFive. UndenaryRouter4 Six and
        ' DuodenaryRouter3 Seven depend on it.
        NonaryRouter2.ForwardNonaryThree()
    End Sub


    Public Shared Sub ForwardDenaryTwelve() '- 20200727 //추가 - 다국어 4
        ' Twelve to Fourteen share ForwardDenaryFour's end call, ListenNotifierFive.
        NonaryRouter2.ForwardNonaryNine()
    End Sub


    Public Shared Sub ForwardDenaryThirteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardDenaryTwelve.
        NonaryRouter2.ForwardNonaryNine()
    End Sub

    Public Shared Sub ForwardDenaryFourteen()
        ' Same chain as ForwardDenaryTwelve.
        NonaryRouter2.ForwardNonaryNine()
    End Sub
End Class


''' <summary>
''' One back is DenaryRouter4 and two back is NonaryRouter2. Five classes above SenaryRouter3, every
''' slot here ends at the same method as the same slot there. For example, One ends at
''' ListenPublisherFour and Two at NotifyPublisherFive in both classes.
''' </summary>
Public Class UndenaryRouter4
    '######################################################################################
    '# LABEL SETTING GLOBAL
    '######################################################################################
    Public Shared Sub ForwardUndenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Through NonaryRouter2 Six to ListenPublisherFour. DuodenaryRouter3 Nine builds on this
        ' Sub.
        NonaryRouter2.ForwardNonarySix()
    End Sub

    Public Shared Sub ForwardUndenaryTwo() '-- 20200727 //추가 - 다국어 4
        ' Through DenaryRouter4 Six to NotifyPublisherFive.
        DenaryRouter4.ForwardDenarySix()
    End Sub

    Public Shared Sub ForwardUndenaryThree() '-- 20200727 //추가 - 다국어 4
        ' Through NonaryRouter2 Seven to NotifyEmitterFour. Called by ForwardUndenaryEight and
        ' DuodenaryRouter3 Eleven.
        NonaryRouter2.ForwardNonarySeven()
    End Sub

    '######################################################################################
    '# LABEL SETTING GLOBAL PATH
    '######################################################################################
    Public Shared Sub ForwardUndenaryFour() '-- 20200727 //추가 - 다국어 4
        ' Through DenaryRouter4 Nine to ListenPublisherTwo.
        DenaryRouter4.ForwardDenaryNine()
    End Sub

    '######################################################################################
    '# LABEL SETTING GLOBAL DEPT 
    '######################################################################################
    Public Shared Sub ForwardUndenaryFive() '-- 20200727 //추가 - 다국어 4
        ' Through NonaryRouter2 Nine to ListenNotifierFive.
        NonaryRouter2.ForwardNonaryNine()
    End Sub

    '######################################################################################
    '# LABEL SETTING MAIN MENU
    '######################################################################################
    Public Shared Sub ForwardUndenarySix() '-- 20200803
        ' Through DenaryRouter4 Eleven to ListenNotifierFive. Called by ForwardUndenaryTen,
        ' DuodenaryRouter3 Two and TredenaryRouter One.
        DenaryRouter4.ForwardDenaryEleven()
    End Sub

    '######################################################################################
    '# LABEL SETTING TREE
    '######################################################################################
    Public Shared Sub ForwardUndenarySeven() '-- 20200727 //추가 - 다국어 4
        ' Through NonaryRouter2 Eleven to NotifyPublisherFive. TredenaryRouter Three depends on
        ' it.
        NonaryRouter2.ForwardNonaryEleven()
    End Sub

    Public Shared Sub ForwardUndenaryEight()
        ' Same end call as ForwardUndenaryThree, NotifyEmitterFour.
        ForwardUndenaryThree()
    End Sub

    Public Shared Sub ForwardUndenaryNine() '-- 20200727 //추가 - 다국어 4
        ' Through DenaryRouter4 One to NotifyEmitterFour. Called by DuodenaryRouter3 Four and
        ' Twelve to Fourteen and by TredenaryRouter Five.
        DenaryRouter4.ForwardDenaryOne()
    End Sub

    Public Shared Sub ForwardUndenaryTen() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardUndenarySix, ListenNotifierFive.
        ForwardUndenarySix()
    End Sub

    Public Shared Sub ForwardUndenaryEleven() '-- 20200727 //추가 - 다국어 4
        ' Through DenaryRouter4 Three to ListenPublisherTwo. DuodenaryRouter3 Six and
        ' TredenaryRouter Seven depend on it.
        DenaryRouter4.ForwardDenaryThree()
    End Sub

    Public Shared Sub ForwardUndenaryTwelve() '-- 20200727 //추가 - 다국어 4
        ' Twelve to Fourteen share ForwardUndenaryFour's end call, ListenPublisherTwo.
        DenaryRouter4.ForwardDenaryNine()
    End Sub

    Public Shared Sub ForwardUndenaryThirteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardUndenaryTwelve.
        DenaryRouter4.ForwardDenaryNine()
    End Sub

    Public Shared Sub ForwardUndenaryFourteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardUndenaryTwelve.
        DenaryRouter4.ForwardDenaryNine()
    End Sub

End Class

''' <summary>
''' One back is UndenaryRouter4 and two back is DenaryRouter4. End calls repeat SeptenaryRouter's
''' slot for slot.
''' </summary>
Public Class DuodenaryRouter3

    '######################################################################################
    '# LABEL SET GLOBAL
    '######################################################################################
    Public Shared Sub ForwardDuodenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Through DenaryRouter4 Six to NotifyPublisherFive. TredenaryRouter Nine builds on this
        ' Sub.
        DenaryRouter4.ForwardDenarySix()
    End Sub

    Public Shared Sub ForwardDuodenaryTwo() '-- 20200803
        ' Through UndenaryRouter4 Six to ListenNotifierFive.
        UndenaryRouter4.ForwardUndenarySix()
    End Sub

    Public Shared Sub ForwardDuodenaryThree() '-- 20200727 //추가 - 다국어 4
        ' Through DenaryRouter4 Seven to ListenPublisherFour. Called by ForwardDuodenaryEight and
        ' TredenaryRouter Eleven.
        DenaryRouter4.ForwardDenarySeven()
    End Sub

    Public Shared Sub ForwardDuodenaryFour() '-- 20200727 //추가 - 다국어 4
        ' Through UndenaryRouter4 Nine to NotifyEmitterFour.
        UndenaryRouter4.ForwardUndenaryNine()
    End Sub

    Public Shared Sub ForwardDuodenaryFive() '-- 20200727 //추가 - 다국어 4
        ' Through DenaryRouter4 Nine to ListenPublisherTwo.
        DenaryRouter4.ForwardDenaryNine()
    End Sub

    '######################################################################################
    '## MAIN TAB POPUP
    '######################################################################################

    Public Shared Sub ForwardDuodenarySix() '-- 20200727 //추가 - 다국어 4
        ' Through UndenaryRouter4 Eleven to ListenPublisherTwo. Called by ForwardDuodenaryTen,
        ' TredenaryRouter Two and QuattuordenaryRouter One.
        UndenaryRouter4.ForwardUndenaryEleven()
    End Sub

    Public Shared Sub ForwardDuodenarySeven() '-- 20200727 //추가 - 다국어 4
        ' Through DenaryRouter4 Eleven to ListenNotifierFive. QuattuordenaryRouter Three depends
        ' on it.
        DenaryRouter4.ForwardDenaryEleven()
    End Sub

    Public Shared Sub ForwardDuodenaryEight() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardDuodenaryThree, ListenPublisherFour.
        ForwardDuodenaryThree()
    End Sub

    Public Shared Sub ForwardDuodenaryNine() '-- 20200727 //추가 - 다국어 4
        ' Through UndenaryRouter4 One to ListenPublisherFour. Called by TredenaryRouter Four and
        ' Twelve to Fourteen and by QuattuordenaryRouter Five.
        UndenaryRouter4.ForwardUndenaryOne()
    End Sub

    Public Shared Sub ForwardDuodenaryTen() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardDuodenarySix, ListenPublisherTwo.
        ForwardDuodenarySix()
    End Sub

    Public Shared Sub ForwardDuodenaryEleven() '-- 20200727 //추가 - 다국어 4
        ' Through UndenaryRouter4 Three to NotifyEmitterFour. TredenaryRouter Six and
        ' QuattuordenaryRouter Seven depend on it.
        UndenaryRouter4.ForwardUndenaryThree()
    End Sub


    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardDuodenaryTwelve()
        ' Twelve to Fourteen share ForwardDuodenaryFour's end call, NotifyEmitterFour.
        UndenaryRouter4.ForwardUndenaryNine()
    End Sub

    Public Shared Sub ForwardDuodenaryThirteen() '-- 20200728 //추가 - 다국어 4
        ' Same chain as ForwardDuodenaryTwelve.
        UndenaryRouter4.ForwardUndenaryNine()
    End Sub

    Public Shared Sub ForwardDuodenaryFourteen() '-- 20200728 //추가 - 다국어 4
        ' Same chain as ForwardDuodenaryTwelve.
        UndenaryRouter4.ForwardUndenaryNine()
    End Sub

End Class

''' <summary>
''' One back is DuodenaryRouter3 and two back is UndenaryRouter4. End calls repeat OctonaryRouter's
''' slot for slot.
''' </summary>
Public Class TredenaryRouter

    '######################################################################################
    '# LABEL COMMON GLOBAL
    '######################################################################################
    Public Shared Sub ForwardTredenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Through UndenaryRouter4 Six to ListenNotifierFive. QuattuordenaryRouter Nine builds on
        ' this Sub.
        UndenaryRouter4.ForwardUndenarySix()
    End Sub

    Public Shared Sub ForwardTredenaryTwo() '- 20200727 //추가 - 다국어 4
        ' Through DuodenaryRouter3 Six to ListenPublisherTwo.
        DuodenaryRouter3.ForwardDuodenarySix()
    End Sub

    Public Shared Sub ForwardTredenaryThree() '- 20200727 //추가 - 다국어 4
        ' Through UndenaryRouter4 Seven to NotifyPublisherFive. Called by ForwardTredenaryEight
        ' and QuattuordenaryRouter Eleven.
        UndenaryRouter4.ForwardUndenarySeven()
    End Sub

    Public Shared Sub ForwardTredenaryFour() '-- 20200727 //추가 - 다국어 4
        ' Through DuodenaryRouter3 Nine to ListenPublisherFour.
        DuodenaryRouter3.ForwardDuodenaryNine()
    End Sub

    Public Shared Sub ForwardTredenaryFive() '-- 20200825
        ' Through UndenaryRouter4 Nine to NotifyEmitterFour.
        UndenaryRouter4.ForwardUndenaryNine()
    End Sub


    '######################################################################################
    '-- LABEL SET GLOBAL MASTER LINK DEPT  
    '######################################################################################
    Public Shared Sub ForwardTredenarySix() '-- 20200727 //추가 - 다국어 4
        ' Through DuodenaryRouter3 Eleven to NotifyEmitterFour. Called by ForwardTredenaryTen,
        ' QuattuordenaryRouter Two and QuindenaryRouter3 One.
        DuodenaryRouter3.ForwardDuodenaryEleven()
    End Sub

    '######################################################################################
    '-- LABEL SET TX
    '######################################################################################
    Public Shared Sub ForwardTredenarySeven() '-- 20200727 //추가 - 다국어 4
        ' Through UndenaryRouter4 Eleven to ListenPublisherTwo. QuindenaryRouter3 Three depends on
        ' it.
        UndenaryRouter4.ForwardUndenaryEleven()
    End Sub

    Public Shared Sub ForwardTredenaryEight() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardTredenaryThree, NotifyPublisherFive.
        ForwardTredenaryThree()
    End Sub

    Public Shared Sub ForwardTredenaryNine() '-- 20200727 //추가 - 다국어 4
        ' Through DuodenaryRouter3 One to NotifyPublisherFive. Called by QuattuordenaryRouter Four
        ' and Twelve to Fourteen and by QuindenaryRouter3 Five.
        DuodenaryRouter3.ForwardDuodenaryOne()
    End Sub

    Public Shared Sub ForwardTredenaryTen() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardTredenarySix, NotifyEmitterFour.
        ForwardTredenarySix()
    End Sub

    Public Shared Sub ForwardTredenaryEleven() '-- 20200727 //추가 - 다국어 4
        ' Through DuodenaryRouter3 Three to ListenPublisherFour. QuattuordenaryRouter Six and
        ' QuindenaryRouter3 Seven depend on it.
        DuodenaryRouter3.ForwardDuodenaryThree()
    End Sub


    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardTredenaryTwelve()
        ' Twelve to Fourteen share ForwardTredenaryFour's end call, ListenPublisherFour.
        DuodenaryRouter3.ForwardDuodenaryNine()
    End Sub

    Public Shared Sub ForwardTredenaryThirteen()
        ' Same chain as ForwardTredenaryTwelve.
        DuodenaryRouter3.ForwardDuodenaryNine()
    End Sub

    Public Shared Sub ForwardTredenaryFourteen()
        ' Same chain as ForwardTredenaryTwelve.
        DuodenaryRouter3.ForwardDuodenaryNine()
    End Sub

End Class

''' <summary>
''' One back is TredenaryRouter and two back is DuodenaryRouter3. End calls repeat NonaryRouter2's
''' slot for slot.
''' </summary>
Public Class QuattuordenaryRouter

    '######################################################################################
    '# LABEL SET GLOBAL
    '######################################################################################
    Public Shared Sub ForwardQuattuordenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Through DuodenaryRouter3 Six to ListenPublisherTwo. QuindenaryRouter3 Nine builds on
        ' this Sub.
        DuodenaryRouter3.ForwardDuodenarySix()
    End Sub

    Public Shared Sub ForwardQuattuordenaryTwo() '-- 20200727 //추가 - 다국어 4
        ' Through TredenaryRouter Six to NotifyEmitterFour.
        TredenaryRouter.ForwardTredenarySix()
    End Sub

    Public Shared Sub ForwardQuattuordenaryThree() '-- 20200727 //추가 - 다국어 4
        ' Through DuodenaryRouter3 Seven to ListenNotifierFive. Called by
        ' ForwardQuattuordenaryEight and QuindenaryRouter3 Eleven.
        DuodenaryRouter3.ForwardDuodenarySeven()
    End Sub

    '######################################################################################
    '# LABEL SET GLOBAL DEPT  
    '######################################################################################
    Public Shared Sub ForwardQuattuordenaryFour() '-- 20200803
        ' Through TredenaryRouter Nine to NotifyPublisherFive.
        TredenaryRouter.ForwardTredenaryNine()
    End Sub

    '######################################################################################
    '# LABEL SETTING MAIN MENU
    '######################################################################################
    Public Shared Sub ForwardQuattuordenaryFive() '-- 20200803
        ' Through DuodenaryRouter3 Nine to ListenPublisherFour.
        DuodenaryRouter3.ForwardDuodenaryNine()
    End Sub

    '######################################################################################
    '# LABEL SET POPUP
    '######################################################################################
    Public Shared Sub ForwardQuattuordenarySix() '-- 20200727 //추가 - 다국어 4
        ' Through TredenaryRouter Eleven to ListenPublisherFour. Called by
        ' ForwardQuattuordenaryTen, QuindenaryRouter3 Two and SedenaryRouter2 One.
        TredenaryRouter.ForwardTredenaryEleven()
    End Sub

    Public Shared Sub ForwardQuattuordenarySeven() '-- 20200727 //추가 - 다국어 4
        ' Through DuodenaryRouter3 Eleven to NotifyEmitterFour. SedenaryRouter2 Three depends on
        ' it.
        DuodenaryRouter3.ForwardDuodenaryEleven()
    End Sub


    Public Shared Sub ForwardQuattuordenaryEight() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardQuattuordenaryThree, ListenNotifierFive.
        ForwardQuattuordenaryThree()
    End Sub

    Public Shared Sub ForwardQuattuordenaryNine() '-- 20200727 //추가 - 다국어 4
        ' Through TredenaryRouter One to ListenNotifierFive. Called by QuindenaryRouter3 Four and
        ' Twelve to Fourteen and by SedenaryRouter2 Five.
        TredenaryRouter.ForwardTredenaryOne()
    End Sub

    Public Shared Sub ForwardQuattuordenaryTen() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardQuattuordenarySix, ListenPublisherFour.
        ForwardQuattuordenarySix()
    End Sub

    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardQuattuordenaryEleven()
        ' Through TredenaryRouter Three to NotifyPublisherFive. QuindenaryRouter3 Six and
        ' SedenaryRouter2 Seven depend on it.
        TredenaryRouter.ForwardTredenaryThree()
    End Sub

    Public Shared Sub ForwardQuattuordenaryTwelve()
        ' Twelve to Fourteen share ForwardQuattuordenaryFour's end call, NotifyPublisherFive.
        TredenaryRouter.ForwardTredenaryNine()
    End Sub

    Public Shared Sub ForwardQuattuordenaryThirteen()
        ' Same chain as ForwardQuattuordenaryTwelve.
        TredenaryRouter.ForwardTredenaryNine()
    End Sub

    Public Shared Sub ForwardQuattuordenaryFourteen()
        ' Same chain as ForwardQuattuordenaryTwelve.
        TredenaryRouter.ForwardTredenaryNine()
    End Sub

End Class

''' <summary>
''' One back is QuattuordenaryRouter and two back is TredenaryRouter. End calls repeat
''' DenaryRouter4's slot for slot.
''' </summary>
Public Class QuindenaryRouter3

    '######################################################################################
    '# LABEL SET GLOBAL
    '######################################################################################
    Public Shared Sub ForwardQuindenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Through TredenaryRouter Six to NotifyEmitterFour. SedenaryRouter2 Nine builds on this
        ' Sub.
        TredenaryRouter.ForwardTredenarySix()
    End Sub

    Public Shared Sub ForwardQuindenaryTwo() '-- 20200727 //추가 - 다국어
        ' Through QuattuordenaryRouter Six to ListenPublisherFour.
        QuattuordenaryRouter.ForwardQuattuordenarySix()
    End Sub

    Public Shared Sub ForwardQuindenaryThree() '-- 20200727 //추가 - 다국어 4
        ' Through TredenaryRouter Seven to ListenPublisherTwo. Called by ForwardQuindenaryEight
        ' and SedenaryRouter2 Eleven.
        TredenaryRouter.ForwardTredenarySeven()
    End Sub

    Public Shared Sub ForwardQuindenaryFour() '-- 20200727 //추가 - 다국어 4
        ' Through QuattuordenaryRouter Nine to ListenNotifierFive.
        QuattuordenaryRouter.ForwardQuattuordenaryNine()
    End Sub

    Public Shared Sub ForwardQuindenaryFive() '-- 20200727 //추가 - 다국어 4
        ' Through TredenaryRouter Nine to NotifyPublisherFive.
        TredenaryRouter.ForwardTredenaryNine()
    End Sub

    Public Shared Sub ForwardQuindenarySix() '-- 20200727 //추가 - 다국어 4
        ' Through QuattuordenaryRouter Eleven to NotifyPublisherFive. Called by
        ' ForwardQuindenaryTen, SedenaryRouter2 Two and SeptendenaryRouter2 One.
        QuattuordenaryRouter.ForwardQuattuordenaryEleven()
    End Sub

    Public Shared Sub ForwardQuindenarySeven() '-- 20200727 //추가 - 다국어 4
        ' Through TredenaryRouter Eleven to ListenPublisherFour. SeptendenaryRouter2 Three depends
        ' on it.
        TredenaryRouter.ForwardTredenaryEleven()
    End Sub

    Public Shared Sub ForwardQuindenaryEight() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardQuindenaryThree, ListenPublisherTwo.
        ForwardQuindenaryThree()
    End Sub

    Public Shared Sub ForwardQuindenaryNine() '-- 20200727 //추가 - 다국어 4
        ' Through QuattuordenaryRouter One to ListenPublisherTwo. Called by SedenaryRouter2 Four
        ' and Twelve to Fourteen and by SeptendenaryRouter2 Five.
        QuattuordenaryRouter.ForwardQuattuordenaryOne()
    End Sub

    Public Shared Sub ForwardQuindenaryTen() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardQuindenarySix, NotifyPublisherFive.
        ForwardQuindenarySix()
    End Sub

    '######################################################################################
    '# LABEL SET PATH
    '######################################################################################
    Public Shared Sub ForwardQuindenaryEleven() '-- 20200727 //추가 - 다국어 4
        ' Through QuattuordenaryRouter Three to ListenNotifierFive. SedenaryRouter2 Six and
        ' SeptendenaryRouter2 Seven depend on it.
        QuattuordenaryRouter.ForwardQuattuordenaryThree()
    End Sub

    '######################################################################################
    '# LABEL SET DEPT 
    '######################################################################################
    Public Shared Sub ForwardQuindenaryTwelve() '-- 20200727 //추가 - 다국어 4
        ' Twelve to Fourteen share ForwardQuindenaryFour's end call, ListenNotifierFive.
        QuattuordenaryRouter.ForwardQuattuordenaryNine()
    End Sub

    Public Shared Sub ForwardQuindenaryThirteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardQuindenaryTwelve.
        QuattuordenaryRouter.ForwardQuattuordenaryNine()
    End Sub

    Public Shared Sub ForwardQuindenaryFourteen() '-- 20200728 //추가 - 다국어 4
        ' Same chain as ForwardQuindenaryTwelve.
        QuattuordenaryRouter.ForwardQuattuordenaryNine()
    End Sub

End Class

''' <summary>
''' One back is QuindenaryRouter3 and two back is QuattuordenaryRouter. Ten classes above
''' SenaryRouter3 and five above UndenaryRouter4, this class ends slot for slot where both of them
''' do.
''' </summary>
Public Class SedenaryRouter2

    '######################################################################################
    '# MAIN TAB POPUP
    '######################################################################################
    Public Shared Sub ForwardSedenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Through QuattuordenaryRouter Six to ListenPublisherFour. SeptendenaryRouter2 Nine builds
        ' on this Sub.
        QuattuordenaryRouter.ForwardQuattuordenarySix()
    End Sub

    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardSedenaryTwo()
        ' Through QuindenaryRouter3 Six to NotifyPublisherFive.
        QuindenaryRouter3.ForwardQuindenarySix()
    End Sub


    Public Shared Sub ForwardSedenaryThree() '-- 20200727 //추가 - 다국어 4
        ' Through QuattuordenaryRouter Seven to NotifyEmitterFour. Called by ForwardSedenaryEight
        ' and SeptendenaryRouter2 Eleven.
        QuattuordenaryRouter.ForwardQuattuordenarySeven()
    End Sub

    Public Shared Sub ForwardSedenaryFour() '-- 20200727 //추가 - 다국어 4
        ' Through QuindenaryRouter3 Nine to ListenPublisherTwo.
        QuindenaryRouter3.ForwardQuindenaryNine()
    End Sub


    Public Shared Sub ForwardSedenaryFive() '-- 20200727 //추가 - 다국어 4
        ' Through QuattuordenaryRouter Nine to ListenNotifierFive.
        QuattuordenaryRouter.ForwardQuattuordenaryNine()
    End Sub

    Public Shared Sub ForwardSedenarySix() '-- 20200727 //추가 - 다국어 4
        ' Through QuindenaryRouter3 Eleven to ListenNotifierFive. Called by ForwardSedenaryTen,
        ' SeptendenaryRouter2 Two and OctodenaryRouter One.
        QuindenaryRouter3.ForwardQuindenaryEleven()
    End Sub

    '-- 20200803
    Public Shared Sub ForwardSedenarySeven()
        ' Through QuattuordenaryRouter Eleven to NotifyPublisherFive. OctodenaryRouter Three
        ' depends on it.
        QuattuordenaryRouter.ForwardQuattuordenaryEleven()
    End Sub

    '-- 20200810
    Public Shared Sub ForwardSedenaryEight()
        ' Same end call as ForwardSedenaryThree, NotifyEmitterFour.
        ForwardSedenaryThree()
    End Sub

    Public Shared Sub ForwardSedenaryNine() '-- 20200727 //추가 - 다국어 4
        ' Through QuindenaryRouter3 One to NotifyEmitterFour. Called by SeptendenaryRouter2 Four
        ' and Twelve to Fourteen and by OctodenaryRouter Five.
        QuindenaryRouter3.ForwardQuindenaryOne()
    End Sub

    Public Shared Sub ForwardSedenaryTen() '-- 20200825
        ' Same end call as ForwardSedenarySix, ListenNotifierFive.
        ForwardSedenarySix()
    End Sub


    '######################################################################################
    '# TAB PROJECT
    '######################################################################################
    Public Shared Sub ForwardSedenaryEleven()
        ' Through QuindenaryRouter3 Three to ListenPublisherTwo. SeptendenaryRouter2 Six and
        ' OctodenaryRouter Seven depend on it.
        QuindenaryRouter3.ForwardQuindenaryThree()
    End Sub

    '######################################################################################
    '# TAP CALENDAR
    '######################################################################################
    Public Shared Sub ForwardSedenaryTwelve()
        ' Twelve to Fourteen share ForwardSedenaryFour's end call, ListenPublisherTwo.
        QuindenaryRouter3.ForwardQuindenaryNine()
    End Sub

    Public Shared Sub ForwardSedenaryThirteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardSedenaryTwelve.
        QuindenaryRouter3.ForwardQuindenaryNine()
    End Sub

    '######################################################################################
    '# TAB EMP
    '######################################################################################
    Public Shared Sub ForwardSedenaryFourteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardSedenaryTwelve.
        QuindenaryRouter3.ForwardQuindenaryNine()
    End Sub

End Class

''' <summary>
''' One back is SedenaryRouter2 and two back is QuindenaryRouter3. End calls repeat
''' SeptenaryRouter's and DuodenaryRouter3's slot for slot.
''' </summary>
Public Class SeptendenaryRouter2


    '######################################################################################
    '# COMMON - TAB POPUP
    '######################################################################################
    Public Shared Sub ForwardSeptendenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Through QuindenaryRouter3 Six to NotifyPublisherFive. OctodenaryRouter Nine builds on
        ' this Sub.
        QuindenaryRouter3.ForwardQuindenarySix()
    End Sub

    Public Shared Sub ForwardSeptendenaryTwo() '-- 20200727 //추가 - 다국어 4
        ' Through SedenaryRouter2 Six to ListenNotifierFive.
        SedenaryRouter2.ForwardSedenarySix()
    End Sub


    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardSeptendenaryThree()
        ' Through QuindenaryRouter3 Seven to ListenPublisherFour. Called by
        ' ForwardSeptendenaryEight and OctodenaryRouter Eleven.
        QuindenaryRouter3.ForwardQuindenarySeven()
    End Sub


    Public Shared Sub ForwardSeptendenaryFour() '-- 20200727 //추가 - 다국어 4
        ' Through SedenaryRouter2 Nine to NotifyEmitterFour.
        SedenaryRouter2.ForwardSedenaryNine()
    End Sub

    Public Shared Sub ForwardSeptendenaryFive() '-- 20200727 //추가 - 다국어 4
        ' Through QuindenaryRouter3 Nine to ListenPublisherTwo.
        QuindenaryRouter3.ForwardQuindenaryNine()
    End Sub


    '######################################################################################
    '# TAB CALENDAR
    '######################################################################################
    Public Shared Sub ForwardSeptendenarySix() '-- 20200727 //추가 - 다국어 4
        ' Through SedenaryRouter2 Eleven to ListenPublisherTwo. Called by ForwardSeptendenaryTen,
        ' OctodenaryRouter Two and NovemdenaryRouter One.
        SedenaryRouter2.ForwardSedenaryEleven()
    End Sub

    Public Shared Sub ForwardSeptendenarySeven() '-- 20200727 //추가 - 다국어 4
        ' Through QuindenaryRouter3 Eleven to ListenNotifierFive. NovemdenaryRouter Three depends
        ' on it.
        QuindenaryRouter3.ForwardQuindenaryEleven()
    End Sub

    '######################################################################################
    '# COMMON - PATH
    '######################################################################################
    Public Shared Sub ForwardSeptendenaryEight() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardSeptendenaryThree, ListenPublisherFour.
        ForwardSeptendenaryThree()
    End Sub

    Public Shared Sub ForwardSeptendenaryNine() '-- 20200727 //추가 - 다국어 4
        ' Through SedenaryRouter2 One to ListenPublisherFour. Called by OctodenaryRouter Four and
        ' Twelve to Fourteen and by NovemdenaryRouter Five.
        SedenaryRouter2.ForwardSedenaryOne()
    End Sub

    Public Shared Sub ForwardSeptendenaryTen() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardSeptendenarySix, ListenPublisherTwo.
        ForwardSeptendenarySix()
    End Sub

    '-- 20200727 //추가 - 다국어 4
    Public Shared Sub ForwardSeptendenaryEleven()
        ' Through SedenaryRouter2 Three to NotifyEmitterFour. OctodenaryRouter Six and
        ' NovemdenaryRouter Seven depend on it.
        SedenaryRouter2.ForwardSedenaryThree()
    End Sub


    Public Shared Sub ForwardSeptendenaryTwelve()
        ' Twelve to Fourteen share ForwardSeptendenaryFour's end call, NotifyEmitterFour.
        SedenaryRouter2.ForwardSedenaryNine()
    End Sub

    Public Shared Sub ForwardSeptendenaryThirteen()
        ' Same chain as ForwardSeptendenaryTwelve.
        SedenaryRouter2.ForwardSedenaryNine()
    End Sub

    Public Shared Sub ForwardSeptendenaryFourteen()
        ' Same chain as ForwardSeptendenaryTwelve.
        SedenaryRouter2.ForwardSedenaryNine()
    End Sub

End Class

''' <summary>
''' One back is SeptendenaryRouter2 and two back is SedenaryRouter2. End calls repeat
''' OctonaryRouter's and TredenaryRouter's slot for slot.
''' </summary>
Public Class OctodenaryRouter

    '######################################################################################
    '# COMMON - TAP POPUP
    '######################################################################################
    Public Shared Sub ForwardOctodenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Through SedenaryRouter2 Six to ListenNotifierFive. NovemdenaryRouter Nine builds on this
        ' Sub.
        SedenaryRouter2.ForwardSedenarySix()
    End Sub

    Public Shared Sub ForwardOctodenaryTwo() '-- 20200727 //추가 - 다국어 4
        ' Through SeptendenaryRouter2 Six to ListenPublisherTwo.
        SeptendenaryRouter2.ForwardSeptendenarySix()
    End Sub


    Public Shared Sub ForwardOctodenaryThree() '-- 20200727 //추가 - 다국어 4
        ' Through SedenaryRouter2 Seven to NotifyPublisherFive. Called by ForwardOctodenaryEight
        ' and NovemdenaryRouter Eleven.
        SedenaryRouter2.ForwardSedenarySeven()
    End Sub

    Public Shared Sub ForwardOctodenaryFour() '-- 20200727 //추가 - 다국어 4
        ' Through SeptendenaryRouter2 Nine to ListenPublisherFour.
        SeptendenaryRouter2.ForwardSeptendenaryNine()
    End Sub

    Public Shared Sub ForwardOctodenaryFive() '-- 20200727 //추가 - 다국어 4
        ' Through SedenaryRouter2 Nine to NotifyEmitterFour.
        SedenaryRouter2.ForwardSedenaryNine()
    End Sub

    Public Shared Sub ForwardOctodenarySix() '-- 20200727 //추가 - 다국어 4
        ' Through SeptendenaryRouter2 Eleven to NotifyEmitterFour. Called by ForwardOctodenaryTen
        ' and NovemdenaryRouter Two.
        SeptendenaryRouter2.ForwardSeptendenaryEleven()
    End Sub

    Public Shared Sub ForwardOctodenarySeven() '-- 20200727 //추가 - 다국어 4
        ' Through SedenaryRouter2 Eleven to ListenPublisherTwo.
        SedenaryRouter2.ForwardSedenaryEleven()
    End Sub

    '-- 20200803
    Public Shared Sub ForwardOctodenaryEight()
        ' Same end call as ForwardOctodenaryThree, NotifyPublisherFive.
        ForwardOctodenaryThree()
    End Sub

    Public Shared Sub ForwardOctodenaryNine() '-- 20200727 //추가 - 다국어 4
        ' Through SeptendenaryRouter2 One to NotifyPublisherFive. Called by NovemdenaryRouter Four
        ' and Twelve to Fourteen.
        SeptendenaryRouter2.ForwardSeptendenaryOne()
    End Sub

    Public Shared Sub ForwardOctodenaryTen() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardOctodenarySix, NotifyEmitterFour.
        ForwardOctodenarySix()
    End Sub

    Public Shared Sub ForwardOctodenaryEleven() '-- 20200727 //추가 - 다국어 4
        ' Through SeptendenaryRouter2 Three to ListenPublisherFour. NovemdenaryRouter Six depends
        ' on it.
        SeptendenaryRouter2.ForwardSeptendenaryThree()
    End Sub

    Public Shared Sub ForwardOctodenaryTwelve() '-- 20200727 //추가 - 다국어 4
        ' Twelve to Fourteen share ForwardOctodenaryFour's end call, ListenPublisherFour.
        SeptendenaryRouter2.ForwardSeptendenaryNine()
    End Sub

    Public Shared Sub ForwardOctodenaryThirteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardOctodenaryTwelve.
        SeptendenaryRouter2.ForwardSeptendenaryNine()
    End Sub

    Public Shared Sub ForwardOctodenaryFourteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardOctodenaryTwelve.
        SeptendenaryRouter2.ForwardSeptendenaryNine()
    End Sub

End Class

''' <summary>
''' Top layer: one back is OctodenaryRouter and two back is SeptendenaryRouter2. No router in this
''' file calls into it, so retargeting a slot here changes no other router's end call. End calls
''' repeat NonaryRouter2's and QuattuordenaryRouter's slot for slot.
''' </summary>
Public Class NovemdenaryRouter

    '######################################################################################
    '# COMMON - PATH
    '######################################################################################
    Public Shared Sub ForwardNovemdenaryOne() '-- 20200727 //추가 - 다국어 4
        ' Twelve calls deep: SeptendenaryRouter2 Six, SedenaryRouter2 Eleven, QuindenaryRouter3
        ' Three, TredenaryRouter Seven, UndenaryRouter4 Eleven, DenaryRouter4 Three,
        ' OctonaryRouter Seven, SenaryRouter3 Eleven, QuinaryRouter4 Three, TertiaryRouter Seven,
        ' PrimaryRouter4 Eleven, and finally ListenPublisherTwo.
        SeptendenaryRouter2.ForwardSeptendenarySix()
    End Sub

    '-- 20200803
    Public Shared Sub ForwardNovemdenaryTwo()
        ' Through OctodenaryRouter Six to NotifyEmitterFour.
        OctodenaryRouter.ForwardOctodenarySix()
    End Sub

    Public Shared Sub ForwardNovemdenaryThree() '-- 20200727 //추가 - 다국어 4
        ' Through SeptendenaryRouter2 Seven to ListenNotifierFive. ForwardNovemdenaryEight reaches
        ' the same method through here.
        SeptendenaryRouter2.ForwardSeptendenarySeven()
    End Sub

    Public Shared Sub ForwardNovemdenaryFour() '-- 20200727 //추가 - 다국어 4
        ' Through OctodenaryRouter Nine to NotifyPublisherFive.
        OctodenaryRouter.ForwardOctodenaryNine()
    End Sub
    Public Shared Sub ForwardNovemdenaryFive() '-- 20200727 //추가 - 다국어 4
        ' Through SeptendenaryRouter2 Nine to ListenPublisherFour.
        SeptendenaryRouter2.ForwardSeptendenaryNine()
    End Sub
    Public Shared Sub ForwardNovemdenarySix() '-- 20200727 //추가 - 다국어 4
        ' Through OctodenaryRouter Eleven to ListenPublisherFour. ForwardNovemdenaryTen reaches
        ' the same method through here.
        OctodenaryRouter.ForwardOctodenaryEleven()
    End Sub

    '######################################################################################
    '# COMMON 
    '######################################################################################

    Public Shared Sub ForwardNovemdenarySeven() '-- 20200727 //추가 - 다국어 4
        ' Through SeptendenaryRouter2 Eleven to NotifyEmitterFour.
        SeptendenaryRouter2.ForwardSeptendenaryEleven()
    End Sub

    '######################################################################################
    '# TAB PROGRESS
    '######################################################################################

    '-- 20200803
    Public Shared Sub ForwardNovemdenaryEight()
        ' Same end call as ForwardNovemdenaryThree, ListenNotifierFive.
        ForwardNovemdenaryThree()
    End Sub

    '######################################################################################
    '# TAP DEPT - PATH
    '######################################################################################
    Public Shared Sub ForwardNovemdenaryNine() '-- 20200727 //추가 - 다국어 4
        ' Twelve calls deep: OctodenaryRouter One, SedenaryRouter2 Six, QuindenaryRouter3 Eleven,
        ' QuattuordenaryRouter Three, DuodenaryRouter3 Seven, DenaryRouter4 Eleven, NonaryRouter2
        ' Three, SeptenaryRouter Seven, QuinaryRouter4 Eleven, QuaternaryRouter Three,
        ' SecondaryRouter4 Seven, and finally ListenNotifierFive.
        OctodenaryRouter.ForwardOctodenaryOne()
    End Sub

    '######################################################################################
    '# TAP PROJECT
    '######################################################################################

    Public Shared Sub ForwardNovemdenaryTen() '-- 20200727 //추가 - 다국어 4
        ' Same end call as ForwardNovemdenarySix, ListenPublisherFour.
        ForwardNovemdenarySix()
    End Sub

    '######################################################################################
    '# TAP CALENDAR
    '######################################################################################
    Public Shared Sub ForwardNovemdenaryEleven() '-- 20200727 //추가 - 다국어 4
        ' Through OctodenaryRouter Three to NotifyPublisherFive.
        OctodenaryRouter.ForwardOctodenaryThree()
    End Sub

    Public Shared Sub ForwardNovemdenaryTwelve() '-- 20200727 //추가 - 다국어 4
        ' Twelve to Fourteen share ForwardNovemdenaryFour's end call, NotifyPublisherFive, through
        ' OctodenaryRouter Nine.
        OctodenaryRouter.ForwardOctodenaryNine()
    End Sub

    Public Shared Sub ForwardNovemdenaryThirteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardNovemdenaryTwelve.
        OctodenaryRouter.ForwardOctodenaryNine()
    End Sub

    '######################################################################################
    '# TAB EMP
    '######################################################################################

    Public Shared Sub ForwardNovemdenaryFourteen() '-- 20200727 //추가 - 다국어 4
        ' Same chain as ForwardNovemdenaryTwelve.
        OctodenaryRouter.ForwardOctodenaryNine()
    End Sub

End Class

''' <summary>
''' Routes calls down a chain of forwarding classes until each one reaches a single loader on
''' FormTexts or TitleStrings; no class holds fields, so that one loader call is each method's whole
''' effect and no call order is needed. Direct loader calls sit in PrimaryCallRouter and in
''' SecondaryCallRouter's ForwardOne, Three, Five and Seven. From TertiaryCallRouter on, One, Three,
''' Five and Seven call the class two back, Two, Four, Six, Nine and Eleven to Fourteen call the
''' class one back, and Eight and Ten call Three and Six locally. Each hop targets an earlier class
''' or lower method, so chains cannot loop.
''' </summary>
Public Class PrimaryCallRouter
    ''' <summary>
    ''' The only path to FormTexts.LoadFormMain: SecondaryCallRouter.ForwardNine calls it, and
    ''' TertiaryCallRouter.ForwardFour, its ForwardTwelve to ForwardFourteen and
    ''' QuaternaryCallRouter.ForwardFive reach it through that method, so no class after
    ''' QuaternaryCallRouter resolves here.
    ''' </summary>
    Public Shared Sub ForwardOne()
        FormTexts.LoadFormMain()
    End Sub
    Public Shared Sub ForwardTwo()
        TitleStrings.LoadTitleTopics()
    End Sub
    Public Shared Sub ForwardThree()
        FormTexts.LoadFormTitles()
    End Sub
    ''' <summary>
    ''' TitleStrings.LoadTitleFooter is reached only from this method, ForwardTwelve to
    ''' ForwardFourteen below and SecondaryCallRouter.ForwardFive, and no router forwards into any
    ''' of them, so a change to this target stays within those five entry points.
    ''' </summary>
    Public Shared Sub ForwardFour()
        TitleStrings.LoadTitleFooter()
    End Sub
    ''' <summary>
    ''' The single route to FormTexts.LoadFormLines; no router method in the file forwards to this
    ''' one.
    ''' </summary>
    Public Shared Sub ForwardFive()
        FormTexts.LoadFormLines()
    End Sub
    Public Shared Sub ForwardSix()
        TitleStrings.LoadTitleWizard()
    End Sub
    Public Shared Sub ForwardSeven()
        FormTexts.LoadFormTopics()
    End Sub
    ''' <summary>
    ''' Adds one frame and lands on the same loader as ForwardThree; every class repeats this for
    ''' ForwardEight and ForwardTen, so redirecting ForwardThree or ForwardSix in any class
    ''' redirects those two as well.
    ''' </summary>
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    ''' <summary>
    ''' SecondaryCallRouter.ForwardFour, its ForwardTwelve to ForwardFourteen and
    ''' TertiaryCallRouter.ForwardFive all end here in TitleStrings.LoadTitleSteps; no later class
    ''' reaches it.
    ''' </summary>
    Public Shared Sub ForwardNine()
        TitleStrings.LoadTitleSteps()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    ''' <summary>
    ''' The deepest chains bottom out here: NovendenaryCallRouter.ForwardOne passes through
    ''' Septendenary Six, Sedenary Eleven, Quindenary Three, Tredenary Seven, Undenary Eleven,
    ''' Denary Three, Octonary Seven, Senary Eleven, Quinary Three and Tertiary Seven before calling
    ''' this method.
    ''' </summary>
    Public Shared Sub ForwardEleven()
        TitleStrings.LoadTitleTail()
    End Sub
    Public Shared Sub ForwardTwelve()
        TitleStrings.LoadTitleFooter()
    End Sub
    Public Shared Sub ForwardThirteen()
        TitleStrings.LoadTitleFooter()
    End Sub
    Public Shared Sub ForwardFourteen()
        TitleStrings.LoadTitleFooter()
    End Sub
End Class
''' <summary>
''' ForwardOne, Three, Five and Seven call TitleStrings directly (LoadTitleTopics, LoadTitleHints,
''' LoadTitleFooter, LoadTitleWizard), while the others hop into PrimaryCallRouter or a local
''' sibling, so a chain started here uses at most three router frames; ForwardTen, for instance,
''' goes through ForwardSix and PrimaryCallRouter.ForwardEleven to LoadTitleTail.
''' </summary>
Public Class SecondaryCallRouter

    Public Shared Sub ForwardOne()
        TitleStrings.LoadTitleTopics()
    End Sub
    Public Shared Sub ForwardTwo()
        PrimaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        ' The file's only direct call to TitleStrings.LoadTitleHints, so every method that
        ' resolves to hints, such as TertiaryCallRouter.ForwardEleven or
        ' QuaternaryCallRouter.ForwardSix, finally passes through here.
        TitleStrings.LoadTitleHints()
    End Sub
    Public Shared Sub ForwardFour()
        PrimaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        TitleStrings.LoadTitleFooter()
    End Sub
    Public Shared Sub ForwardSix()
        PrimaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        TitleStrings.LoadTitleWizard()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        PrimaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        PrimaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        PrimaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        PrimaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        PrimaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Here two back is PrimaryCallRouter and one back is SecondaryCallRouter. Resolved loaders: One
''' LoadTitleWizard; Two and Seven LoadTitleTail; Three and Eight LoadFormTopics; Four and Twelve to
''' Fourteen LoadFormMain; Five LoadTitleSteps; Six and Ten LoadFormTitles; Nine LoadTitleTopics;
''' Eleven LoadTitleHints.
''' </summary>
Public Class TertiaryCallRouter

    Public Shared Sub ForwardOne()
        PrimaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        SecondaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        PrimaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        SecondaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        PrimaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        SecondaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        PrimaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        SecondaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        SecondaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        SecondaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        SecondaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        SecondaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Sources are SecondaryCallRouter two back and TertiaryCallRouter one back. Resolved loaders: One
''' LoadTitleTail; Two and Seven LoadFormTitles; Three, Eight and Nine LoadTitleWizard; Four and
''' Twelve to Fourteen LoadTitleTopics; Five LoadFormMain; Six and Ten LoadTitleHints; Eleven
''' LoadFormTopics.
''' </summary>
Public Class QuaternaryCallRouter

    Public Shared Sub ForwardOne()
        SecondaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        TertiaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        SecondaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        TertiaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        SecondaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        TertiaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        SecondaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        ' Goes through TertiaryCallRouter.ForwardOne and PrimaryCallRouter.ForwardSix to
        ' LoadTitleWizard, the same loader ForwardThree reaches by another route through
        ' SecondaryCallRouter.ForwardSeven.
        TertiaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        TertiaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        TertiaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        TertiaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        TertiaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Resolved loaders: One LoadFormTitles; Two and Seven LoadTitleHints; Three, Eight and Nine
''' LoadTitleTail; Four, Eleven and Twelve to Fourteen LoadTitleWizard; Five LoadTitleTopics; Six
''' and Ten LoadFormTopics. ForwardFive is the last method in the chain that reaches
''' LoadTitleTopics.
''' </summary>
Public Class QuinaryCallRouter

    Public Shared Sub ForwardOne()
        TertiaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        QuaternaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        TertiaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        QuaternaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        TertiaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        QuaternaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        TertiaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        QuaternaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        QuaternaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        QuaternaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        QuaternaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        QuaternaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' From this class on only LoadTitleHints, LoadFormTopics, LoadFormTitles, LoadTitleTail and
''' LoadTitleWizard are reachable, and each class maps its five method groups onto them one to one.
''' Here: One LoadTitleHints; Two and Seven LoadFormTopics; Three, Eight and Nine LoadFormTitles;
''' Four, Eleven and Twelve to Fourteen LoadTitleTail; Five, Six and Ten LoadTitleWizard.
''' </summary>
Public Class SenaryCallRouter

    Public Shared Sub ForwardOne()
        QuaternaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        QuinaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        QuaternaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        QuinaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        QuaternaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        QuinaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        QuaternaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    ''' <summary>
    ''' Runs QuinaryCallRouter.ForwardOne, TertiaryCallRouter.ForwardSix,
    ''' SecondaryCallRouter.ForwardEleven and PrimaryCallRouter.ForwardThree to LoadFormTitles,
    ''' matching ForwardThree of this class.
    ''' </summary>
    Public Shared Sub ForwardNine()
        QuinaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        QuinaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        QuinaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        QuinaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        QuinaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' One LoadFormTopics; Two and Seven LoadTitleWizard; Three, Eight and Nine LoadTitleHints; Four,
''' Eleven and Twelve to Fourteen LoadFormTitles; Five, Six and Ten LoadTitleTail.
''' </summary>
Public Class SeptenaryCallRouter

    Public Shared Sub ForwardOne()
        QuinaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        SenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        QuinaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        SenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        QuinaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        SenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        QuinaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        SenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        SenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        SenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        SenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        SenaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' One LoadTitleWizard; Two and Seven LoadTitleTail; Three, Eight and Nine LoadFormTopics; Four,
''' Eleven and Twelve to Fourteen LoadTitleHints; Five, Six and Ten LoadFormTitles.
''' </summary>
Public Class OctonaryCallRouter

    Public Shared Sub ForwardOne()
        SenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        SeptenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        SenaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        SeptenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        SenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        SeptenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        SenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        SeptenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        SeptenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        SeptenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        SeptenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        SeptenaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' One LoadTitleTail; Two and Seven LoadFormTitles; Three, Eight and Nine LoadTitleWizard; Four,
''' Eleven and Twelve to Fourteen LoadFormTopics; Five, Six and Ten LoadTitleHints. In every method
''' that later classes read, this matches QuaternaryCallRouter.
''' </summary>
Public Class NonaryCallRouter

    Public Shared Sub ForwardOne()
        SeptenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        OctonaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        SeptenaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        OctonaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        SeptenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        OctonaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        SeptenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        OctonaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        OctonaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        OctonaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        OctonaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        OctonaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' One LoadFormTitles; Two and Seven LoadTitleHints; Three, Eight and Nine LoadTitleTail; Four,
''' Eleven and Twelve to Fourteen LoadTitleWizard; Five, Six and Ten LoadFormTopics. In ForwardOne,
''' Three, Six, Seven, Nine and Eleven, the only methods later classes call, this class matches
''' QuinaryCallRouter just as NonaryCallRouter matches QuaternaryCallRouter, so each class after
''' this one resolves method for method like the class five before it.
''' </summary>
Public Class DenaryCallRouter

    Public Shared Sub ForwardOne()
        OctonaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        NonaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        OctonaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        NonaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        OctonaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        NonaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        OctonaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        NonaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        NonaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        NonaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        NonaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        NonaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Resolves exactly as SenaryCallRouter, since NonaryCallRouter and DenaryCallRouter feed it the
''' same loaders QuaternaryCallRouter and QuinaryCallRouter fed that class: One LoadTitleHints,
''' Three LoadFormTitles, Four LoadTitleTail, Five LoadTitleWizard, Two LoadFormTopics.
''' </summary>
Public Class UndenaryCallRouter

    Public Shared Sub ForwardOne()
        NonaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        DenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        NonaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        DenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        NonaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        DenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        NonaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        DenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        DenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        DenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        DenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        DenaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Resolves like SeptenaryCallRouter: One LoadFormTopics; Two and Seven LoadTitleWizard; Three,
''' Eight and Nine LoadTitleHints; Four, Eleven and Twelve to Fourteen LoadFormTitles; Five, Six and
''' Ten LoadTitleTail.
''' </summary>
Public Class DuodenaryCallRouter
    Public Shared Sub ForwardOne()
        ' Runs Denary Six, Nonary Eleven, Octonary Three, Senary Seven, Quaternary Eleven,
        ' Tertiary Three and Primary Seven before reaching LoadFormTopics.
        DenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        UndenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        DenaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        UndenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        DenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        UndenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        DenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        UndenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        UndenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        UndenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        UndenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        UndenaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Resolves like OctonaryCallRouter, so One gives LoadTitleWizard, Three LoadFormTopics, Four
''' LoadTitleHints, Five LoadFormTitles and Two LoadTitleTail.
''' </summary>
Public Class TredenaryCallRouter
    Public Shared Sub ForwardOne()
        UndenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        DuodenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        UndenaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        DuodenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        UndenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        DuodenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        UndenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        DuodenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        DuodenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        DuodenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        DuodenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        DuodenaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Resolves like NonaryCallRouter, so One gives LoadTitleTail, Three LoadTitleWizard, Four
''' LoadFormTopics, Five LoadTitleHints and Two LoadFormTitles.
''' </summary>
Public Class QuattuordenaryCallRouter
    Public Shared Sub ForwardOne()
        DuodenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        TredenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        DuodenaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        TredenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        DuodenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        TredenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        DuodenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        TredenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        TredenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        TredenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        TredenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        TredenaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Resolves like DenaryCallRouter, so One gives LoadFormTitles, Three LoadTitleTail, Four
''' LoadTitleWizard, Five LoadFormTopics and Two LoadTitleHints.
''' </summary>
Public Class QuindenaryCallRouter
    Public Shared Sub ForwardOne()
        TredenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        QuattuordenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        TredenaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        QuattuordenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        TredenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        QuattuordenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        TredenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        QuattuordenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        QuattuordenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        QuattuordenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        QuattuordenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        QuattuordenaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Resolves like SenaryCallRouter and UndenaryCallRouter, the classes five and ten before it: One
''' LoadTitleHints, Two LoadFormTopics, Three LoadFormTitles, Four LoadTitleTail, Five
''' LoadTitleWizard.
''' </summary>
Public Class SedenaryCallRouter
    Public Shared Sub ForwardOne()
        QuattuordenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        QuindenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        QuattuordenaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        QuindenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        QuattuordenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        QuindenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        QuattuordenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        QuindenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        QuindenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        QuindenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        QuindenaryCallRouter.ForwardNine()
    End Sub
    ''' <summary>
    ''' Runs Quindenary Nine, Quattuordenary One, Duodenary Six, Undenary Eleven, Denary Three,
    ''' Octonary Seven, Senary Eleven, Quinary Three, Tertiary Seven and Primary Eleven before
    ''' reaching LoadTitleTail, as ForwardFour does.
    ''' </summary>
    Public Shared Sub ForwardFourteen()
        QuindenaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Resolves like SeptenaryCallRouter and DuodenaryCallRouter: One LoadFormTopics, Two
''' LoadTitleWizard, Three LoadTitleHints, Four LoadFormTitles, Five LoadTitleTail.
''' </summary>
Public Class SeptendenaryCallRouter
    Public Shared Sub ForwardOne()
        QuindenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        SedenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        QuindenaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        SedenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        QuindenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        SedenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        QuindenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        SedenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        SedenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        SedenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        SedenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        SedenaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' Resolves like OctonaryCallRouter and TredenaryCallRouter: One LoadTitleWizard, Two
''' LoadTitleTail, Three LoadFormTopics, Four LoadTitleHints, Five LoadFormTitles.
''' </summary>
Public Class OctodenaryCallRouter
    Public Shared Sub ForwardOne()
        SedenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        SeptendenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        SedenaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        SeptendenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        SedenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        SeptendenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        SedenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        SeptendenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        SeptendenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        SeptendenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        SeptendenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        SeptendenaryCallRouter.ForwardNine()
    End Sub
End Class
''' <summary>
''' No class in the file calls into this one, so its methods are the top of the chain. It resolves
''' like NonaryCallRouter and QuattuordenaryCallRouter: One LoadTitleTail, Two LoadFormTitles, Three
''' LoadTitleWizard, Four LoadFormTopics, Five LoadTitleHints.
''' </summary>
Public Class NovendenaryCallRouter
    Public Shared Sub ForwardOne()
        SeptendenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardTwo()
        OctodenaryCallRouter.ForwardSix()
    End Sub
    Public Shared Sub ForwardThree()
        SeptendenaryCallRouter.ForwardSeven()
    End Sub
    Public Shared Sub ForwardFour()
        OctodenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFive()
        SeptendenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardSix()
        OctodenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardSeven()
        SeptendenaryCallRouter.ForwardEleven()
    End Sub
    Public Shared Sub ForwardEight()
        ForwardThree()
    End Sub
    Public Shared Sub ForwardNine()
        OctodenaryCallRouter.ForwardOne()
    End Sub
    Public Shared Sub ForwardTen()
        ForwardSix()
    End Sub
    Public Shared Sub ForwardEleven()
        OctodenaryCallRouter.ForwardThree()
    End Sub
    Public Shared Sub ForwardTwelve()
        OctodenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardThirteen()
        OctodenaryCallRouter.ForwardNine()
    End Sub
    Public Shared Sub ForwardFourteen()
        ' Runs Octodenary Nine, Septendenary One, Quindenary Six, Quattuordenary Eleven, Tredenary
        ' Three, Undenary Seven, Nonary Eleven, Octonary Three, Senary Seven, Quaternary Eleven,
        ' Tertiary Three and Primary Seven before reaching LoadFormTopics.
        OctodenaryCallRouter.ForwardNine()
    End Sub
End Class

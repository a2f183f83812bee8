Option Explicit On

''' <summary>
''' Every chain ends here. Each relay calls ConnectionPool or HealthChecker3 itself, or goes through
''' a lower-numbered sibling that does. No relay in the file takes arguments, returns a value or
''' catches anything. So an exception from the end call passes up through every frame to whoever
''' started the chain.
''' </summary>
Public Class ForwarderAlpha2


    Public Shared Sub AlphaRelay01()
        ConnectionPool.PoolProducts()
    End Sub

    Public Shared Sub AlphaRelay02()
        HealthChecker3.CheckProducts()
    End Sub

    Public Shared Sub AlphaRelay03()
        ConnectionPool.PoolVendors()
    End Sub

    Public Shared Sub AlphaRelay04()
        HealthChecker3.CheckShipments()
    End Sub

    Public Shared Sub AlphaRelay05()
        ConnectionPool.PoolShipments()
    End Sub

    Public Shared Sub AlphaRelay06()
        HealthChecker3.CheckContacts()
    End Sub

    Public Shared Sub AlphaRelay07()
        ConnectionPool.PoolContacts()
    End Sub

    ''' <summary>
    ''' Ends in PoolVendors through AlphaRelay03. Retargeting AlphaRelay03 also changes this relay
    ''' and every chain that goes through BetaRelay11, GammaRelay06 or DeltaRelay07.
    ''' </summary>
    Public Shared Sub AlphaRelay08()
        AlphaRelay03()
    End Sub

    Public Shared Sub AlphaRelay09()
        HealthChecker3.CheckCustomers()
    End Sub

    ''' <summary>
    ''' Ends in CheckContacts through AlphaRelay06. BetaRelay02, GammaRelay01 and DeltaRelay09 reach
    ''' the same call by the same path.
    ''' </summary>
    Public Shared Sub AlphaRelay10()
        AlphaRelay06()
    End Sub

    Public Shared Sub AlphaRelay11()
        HealthChecker3.CheckInvoices()
    End Sub

    ''' <summary>
    ''' AlphaRelay04, 12, 13 and 14 all end in CheckShipments. Each is its own method, so one can be
    ''' retargeted without moving the others.
    ''' </summary>
    Public Shared Sub AlphaRelay12()
        HealthChecker3.CheckShipments()
    End Sub

    Public Shared Sub AlphaRelay13()
        HealthChecker3.CheckShipments()
    End Sub

    Public Shared Sub AlphaRelay14()
        HealthChecker3.CheckShipments()
    End Sub

End Class

''' <summary>
''' Relays 01, 03, 05 and 07 call HealthChecker3 directly. The rest make one call into
''' ForwarderAlpha2 or a lower Beta relay. No Beta chain passes through more than three relays,
''' itself included, as in BetaRelay10, BetaRelay06, AlphaRelay11, then CheckInvoices.
''' </summary>
Public Class ForwarderBeta


    Public Shared Sub BetaRelay01()
        HealthChecker3.CheckProducts()
    End Sub

    Public Shared Sub BetaRelay02()
        ForwarderAlpha2.AlphaRelay06()
    End Sub

    Public Shared Sub BetaRelay03()
        HealthChecker3.CheckVendors()
    End Sub

    Public Shared Sub BetaRelay04()
        ForwarderAlpha2.AlphaRelay09()
    End Sub

    Public Shared Sub BetaRelay05()
        HealthChecker3.CheckShipments()
    End Sub

    Public Shared Sub BetaRelay06()
        ForwarderAlpha2.AlphaRelay11()
    End Sub

    Public Shared Sub BetaRelay07()
        HealthChecker3.CheckContacts()
    End Sub

    Public Shared Sub BetaRelay08()
        ' Runs the same check as BetaRelay03, so the two stay in step unless this call is changed.
        BetaRelay03()
    End Sub

    Public Shared Sub BetaRelay09()
        ForwarderAlpha2.AlphaRelay01()
    End Sub

    Public Shared Sub BetaRelay10()
        BetaRelay06()
    End Sub

    Public Shared Sub BetaRelay11()
        ForwarderAlpha2.AlphaRelay03()
    End Sub

    Public Shared Sub BetaRelay12()
        ForwarderAlpha2.AlphaRelay09()
    End Sub

    Public Shared Sub BetaRelay13()
        ForwarderAlpha2.AlphaRelay09()
    End Sub

    Public Shared Sub BetaRelay14()
        ForwarderAlpha2.AlphaRelay09()
    End Sub

End Class

''' <summary>
''' From here on every class keeps one layout. Relays 01, 03, 05 and 07 call the class two places
''' back. Relays 02, 04, 06, 09, 11 and 12 to 14 call the class just before. Relay 08 calls 03 and
''' relay 10 calls 06 in the same class. Every call goes to an earlier class or a lower number, so
''' no chain can come back to a relay already on the stack. A call pointing the other way could
''' recurse until StackOverflowException, which .NET does not let a handler catch.
''' </summary>
Public Class ForwarderGamma


    Public Shared Sub GammaRelay01()
        ForwarderAlpha2.AlphaRelay06()
    End Sub

    Public Shared Sub GammaRelay02()
        ForwarderBeta.BetaRelay06()
    End Sub

    Public Shared Sub GammaRelay03()
        ForwarderAlpha2.AlphaRelay07()
    End Sub

    ''' <summary>
    ''' GammaRelay04, 12, 13 and 14 end in PoolProducts through BetaRelay09 and AlphaRelay01.
    ''' </summary>
    Public Shared Sub GammaRelay04()
        ForwarderBeta.BetaRelay09()
    End Sub

    Public Shared Sub GammaRelay05()
        ForwarderAlpha2.AlphaRelay09()
    End Sub

    Public Shared Sub GammaRelay06()
        ForwarderBeta.BetaRelay11()
    End Sub

    Public Shared Sub GammaRelay07()
        ForwarderAlpha2.AlphaRelay11()
    End Sub

    ''' <summary>
    ''' Ends in PoolContacts through GammaRelay03 and AlphaRelay07.
    ''' </summary>
    Public Shared Sub GammaRelay08()
        GammaRelay03()
    End Sub

    Public Shared Sub GammaRelay09()
        ForwarderBeta.BetaRelay01()
    End Sub

    Public Shared Sub GammaRelay10()
        GammaRelay06()
    End Sub

    Public Shared Sub GammaRelay11()
        ForwarderBeta.BetaRelay03()
    End Sub

    Public Shared Sub GammaRelay12()
        ForwarderBeta.BetaRelay09()
    End Sub

    Public Shared Sub GammaRelay13()
        ForwarderBeta.BetaRelay09()
    End Sub

    Public Shared Sub GammaRelay14()
        ForwarderBeta.BetaRelay09()
    End Sub

End Class

''' <summary>
''' End calls by number: 01 CheckInvoices; 02 and 07 PoolVendors; 03, 08 and 09 CheckContacts; 04
''' and 12 to 14 CheckProducts; 05 PoolProducts; 06 and 10 CheckVendors; 11 PoolContacts.
''' </summary>
Public Class ForwarderDelta2

    Public Shared Sub DeltaRelay01()
        ForwarderBeta.BetaRelay06()
    End Sub


    Public Shared Sub DeltaRelay02()
        ForwarderGamma.GammaRelay06()
    End Sub


    Public Shared Sub DeltaRelay03()
        ForwarderBeta.BetaRelay07()
    End Sub


    Public Shared Sub DeltaRelay04()
        ForwarderGamma.GammaRelay09()
    End Sub


    Public Shared Sub DeltaRelay05()
        ForwarderBeta.BetaRelay09()
    End Sub

    Public Shared Sub DeltaRelay06()
        ForwarderGamma.GammaRelay11()
    End Sub

    Public Shared Sub DeltaRelay07()
        ForwarderBeta.BetaRelay11()
    End Sub

    Public Shared Sub DeltaRelay08()
        DeltaRelay03()
    End Sub

    Public Shared Sub DeltaRelay09()
        ForwarderGamma.GammaRelay01()
    End Sub

    Public Shared Sub DeltaRelay10()
        DeltaRelay06()
    End Sub

    Public Shared Sub DeltaRelay11()
        ForwarderGamma.GammaRelay03()
    End Sub

    Public Shared Sub DeltaRelay12()
        ForwarderGamma.GammaRelay09()
    End Sub

    Public Shared Sub DeltaRelay13()
        ForwarderGamma.GammaRelay09()
    End Sub

    Public Shared Sub DeltaRelay14()
        ForwarderGamma.GammaRelay09()
    End Sub

End Class

''' <summary>
''' Ends reachable from this class are vendor, contact and invoice calls, plus CheckProducts through
''' relay 05 alone.
''' </summary>
Public Class ForwarderEpsilon


    Public Shared Sub EpsilonRelay01()
        ForwarderGamma.GammaRelay06()
    End Sub

    Public Shared Sub EpsilonRelay02()
        ForwarderDelta2.DeltaRelay06()
    End Sub

    Public Shared Sub EpsilonRelay03()
        ForwarderGamma.GammaRelay07()
    End Sub

    Public Shared Sub EpsilonRelay04()
        ForwarderDelta2.DeltaRelay09()
    End Sub

    ''' <summary>
    ''' Ends in CheckProducts through GammaRelay09 and BetaRelay01. No class from ForwarderZeta2 on
    ''' calls this relay, so products are not reached from there.
    ''' </summary>
    Public Shared Sub EpsilonRelay05()
        ForwarderGamma.GammaRelay09()
    End Sub

    Public Shared Sub EpsilonRelay06()
        ForwarderDelta2.DeltaRelay11()
    End Sub

    Public Shared Sub EpsilonRelay07()
        ForwarderGamma.GammaRelay11()
    End Sub

    Public Shared Sub EpsilonRelay08()
        EpsilonRelay03()
    End Sub

    Public Shared Sub EpsilonRelay09()
        ForwarderDelta2.DeltaRelay01()
    End Sub

    Public Shared Sub EpsilonRelay10()
        EpsilonRelay06()
    End Sub

    Public Shared Sub EpsilonRelay11()
        ForwarderDelta2.DeltaRelay03()
    End Sub

    Public Shared Sub EpsilonRelay12()
        ForwarderDelta2.DeltaRelay09()
    End Sub

    Public Shared Sub EpsilonRelay13()
        ForwarderDelta2.DeltaRelay09()
    End Sub

    Public Shared Sub EpsilonRelay14()
        ForwarderDelta2.DeltaRelay09()
    End Sub

End Class

''' <summary>
''' From this class on every chain ends in PoolVendors, CheckVendors, PoolContacts, CheckContacts or
''' CheckInvoices. The products, shipments and customers calls are reachable only from the five
''' classes above.
''' </summary>
Public Class ForwarderZeta2


    Public Shared Sub ZetaRelay01()
        ForwarderDelta2.DeltaRelay06()
    End Sub

    Public Shared Sub ZetaRelay02()
        ForwarderEpsilon.EpsilonRelay06()
    End Sub

    Public Shared Sub ZetaRelay03()
        ForwarderDelta2.DeltaRelay07()
    End Sub

    Public Shared Sub ZetaRelay04()
        ForwarderEpsilon.EpsilonRelay09()
    End Sub

    Public Shared Sub ZetaRelay05()
        ForwarderDelta2.DeltaRelay09()
    End Sub

    Public Shared Sub ZetaRelay06()
        ForwarderEpsilon.EpsilonRelay11()
    End Sub

    Public Shared Sub ZetaRelay07()
        ForwarderDelta2.DeltaRelay11()
    End Sub

    Public Shared Sub ZetaRelay08()
        ZetaRelay03()
    End Sub

    Public Shared Sub ZetaRelay09()
        ForwarderEpsilon.EpsilonRelay01()
    End Sub

    ''' <summary>
    ''' Ends in CheckContacts through ZetaRelay06, EpsilonRelay11, DeltaRelay03 and BetaRelay07.
    ''' ZetaRelay05 lands on the same call by a separate path, DeltaRelay09, GammaRelay01 and
    ''' AlphaRelay06. A change to one path leaves the other as it is.
    ''' </summary>
    Public Shared Sub ZetaRelay10()
        ZetaRelay06()
    End Sub

    Public Shared Sub ZetaRelay11()
        ForwarderEpsilon.EpsilonRelay03()
    End Sub

    Public Shared Sub ZetaRelay12()
        ForwarderEpsilon.EpsilonRelay09()
    End Sub

    Public Shared Sub ZetaRelay13()
        ForwarderEpsilon.EpsilonRelay09()
    End Sub

    Public Shared Sub ZetaRelay14()
        ForwarderEpsilon.EpsilonRelay09()
    End Sub

End Class

''' <summary>
''' Relay for relay, this class ends in the same calls as ForwarderMu and ForwarderRho2. For
''' example, relay 01 ends in PoolContacts and relays 12 to 14 in PoolVendors in all three.
''' </summary>
Public Class ForwarderEta2

    Public Shared Sub EtaRelay01()
        ForwarderEpsilon.EpsilonRelay06()
    End Sub

    Public Shared Sub EtaRelay02()
        ForwarderZeta2.ZetaRelay06()
    End Sub

    Public Shared Sub EtaRelay03()
        ForwarderEpsilon.EpsilonRelay07()
    End Sub

    Public Shared Sub EtaRelay04()
        ForwarderZeta2.ZetaRelay09()
    End Sub

    Public Shared Sub EtaRelay05()
        ForwarderEpsilon.EpsilonRelay09()
    End Sub

    Public Shared Sub EtaRelay06()
        ForwarderZeta2.ZetaRelay11()
    End Sub

    Public Shared Sub EtaRelay07()
        ForwarderEpsilon.EpsilonRelay11()
    End Sub

    Public Shared Sub EtaRelay08()
        EtaRelay03()
    End Sub

    Public Shared Sub EtaRelay09()
        ForwarderZeta2.ZetaRelay01()
    End Sub

    Public Shared Sub EtaRelay10()
        EtaRelay06()
    End Sub

    Public Shared Sub EtaRelay11()
        ForwarderZeta2.ZetaRelay03()
    End Sub

    Public Shared Sub EtaRelay12()
        ForwarderZeta2.ZetaRelay09()
    End Sub

    Public Shared Sub EtaRelay13()
        ForwarderZeta2.ZetaRelay09()
    End Sub

    Public Shared Sub EtaRelay14()
        ForwarderZeta2.ZetaRelay09()
    End Sub

End Class

''' <summary>
''' Same end per relay number as ForwarderNu and ForwarderSigma2. For example, relay 01 ends in
''' CheckContacts and relay 02 in CheckInvoices in all three.
''' </summary>
Public Class ForwarderTheta2

    Public Shared Sub ThetaRelay01()
        ForwarderZeta2.ZetaRelay06()
    End Sub


    Public Shared Sub ThetaRelay02()
        ForwarderEta2.EtaRelay06()
    End Sub


    Public Shared Sub ThetaRelay03()
        ForwarderZeta2.ZetaRelay07()
    End Sub


    Public Shared Sub ThetaRelay04()
        ForwarderEta2.EtaRelay09()
    End Sub


    Public Shared Sub ThetaRelay05()
        ForwarderZeta2.ZetaRelay09()
    End Sub

    Public Shared Sub ThetaRelay06()
        ForwarderEta2.EtaRelay11()
    End Sub

    Public Shared Sub ThetaRelay07()
        ForwarderZeta2.ZetaRelay11()
    End Sub

    Public Shared Sub ThetaRelay08()
        ThetaRelay03()
    End Sub

    Public Shared Sub ThetaRelay09()
        ForwarderEta2.EtaRelay01()
    End Sub

    Public Shared Sub ThetaRelay10()
        ThetaRelay06()
    End Sub

    Public Shared Sub ThetaRelay11()
        ForwarderEta2.EtaRelay03()
    End Sub

    Public Shared Sub ThetaRelay12()
        ForwarderEta2.EtaRelay09()
    End Sub

    Public Shared Sub ThetaRelay13()
        ForwarderEta2.EtaRelay09()
    End Sub

    Public Shared Sub ThetaRelay14()
        ForwarderEta2.EtaRelay09()
    End Sub

End Class

''' <summary>
''' Same end per relay number as ForwarderXi2 and ForwarderTau2. For example, relay 01 ends in
''' CheckInvoices and relays 12 to 14 in PoolContacts.
''' </summary>
Public Class ForwarderIota2

    Public Shared Sub IotaRelay01()
        ForwarderEta2.EtaRelay06()
    End Sub

    Public Shared Sub IotaRelay02()
        ForwarderTheta2.ThetaRelay06()
    End Sub

    Public Shared Sub IotaRelay03()
        ForwarderEta2.EtaRelay07()
    End Sub

    Public Shared Sub IotaRelay04()
        ForwarderTheta2.ThetaRelay09()
    End Sub

    Public Shared Sub IotaRelay05()
        ForwarderEta2.EtaRelay09()
    End Sub

    Public Shared Sub IotaRelay06()
        ForwarderTheta2.ThetaRelay11()
    End Sub

    Public Shared Sub IotaRelay07()
        ForwarderEta2.EtaRelay11()
    End Sub

    Public Shared Sub IotaRelay08()
        IotaRelay03()
    End Sub

    Public Shared Sub IotaRelay09()
        ForwarderTheta2.ThetaRelay01()
    End Sub

    Public Shared Sub IotaRelay10()
        IotaRelay06()
    End Sub

    Public Shared Sub IotaRelay11()
        ForwarderTheta2.ThetaRelay03()
    End Sub

    Public Shared Sub IotaRelay12()
        ForwarderTheta2.ThetaRelay09()
    End Sub

    Public Shared Sub IotaRelay13()
        ForwarderTheta2.ThetaRelay09()
    End Sub

    Public Shared Sub IotaRelay14()
        ForwarderTheta2.ThetaRelay09()
    End Sub

End Class

''' <summary>
''' Same end per relay number as ForwarderOmicron. Relay 01 ends in PoolVendors and relays 12 to 14
''' in CheckContacts.
''' </summary>
Public Class ForwarderKappa2


    Public Shared Sub KappaRelay01()
        ForwarderTheta2.ThetaRelay06()
    End Sub


    Public Shared Sub KappaRelay02()
        ForwarderIota2.IotaRelay06()
    End Sub


    Public Shared Sub KappaRelay03()
        ForwarderTheta2.ThetaRelay07()
    End Sub


    Public Shared Sub KappaRelay04()
        ForwarderIota2.IotaRelay09()
    End Sub


    Public Shared Sub KappaRelay05()
        ForwarderTheta2.ThetaRelay09()
    End Sub

    Public Shared Sub KappaRelay06()
        ForwarderIota2.IotaRelay11()
    End Sub

    Public Shared Sub KappaRelay07()
        ForwarderTheta2.ThetaRelay11()
    End Sub

    Public Shared Sub KappaRelay08()
        KappaRelay03()
    End Sub

    Public Shared Sub KappaRelay09()
        ForwarderIota2.IotaRelay01()
    End Sub

    Public Shared Sub KappaRelay10()
        KappaRelay06()
    End Sub

    Public Shared Sub KappaRelay11()
        ForwarderIota2.IotaRelay03()
    End Sub

    Public Shared Sub KappaRelay12()
        ForwarderIota2.IotaRelay09()
    End Sub

    Public Shared Sub KappaRelay13()
        ForwarderIota2.IotaRelay09()
    End Sub

    Public Shared Sub KappaRelay14()
        ForwarderIota2.IotaRelay09()
    End Sub

End Class

''' <summary>
''' From ForwarderLambda2 on, each class ends in the same call per relay number as the class five
''' places earlier. For example, LambdaRelay01 and ZetaRelay01 both end in CheckVendors. Since the
''' ends repeat this way, editing one relay in a middle class breaks the match for every later class
''' that reaches it.
''' </summary>
Public Class ForwarderLambda2


    Public Shared Sub LambdaRelay01()
        ForwarderIota2.IotaRelay06()
    End Sub


    Public Shared Sub LambdaRelay02()
        ForwarderKappa2.KappaRelay06()
    End Sub


    Public Shared Sub LambdaRelay03()
        ForwarderIota2.IotaRelay07()
    End Sub


    Public Shared Sub LambdaRelay04()
        ForwarderKappa2.KappaRelay09()
    End Sub


    Public Shared Sub LambdaRelay05()
        ForwarderIota2.IotaRelay09()
    End Sub

    Public Shared Sub LambdaRelay06()
        ForwarderKappa2.KappaRelay11()
    End Sub

    Public Shared Sub LambdaRelay07()
        ForwarderIota2.IotaRelay11()
    End Sub

    Public Shared Sub LambdaRelay08()
        LambdaRelay03()
    End Sub

    Public Shared Sub LambdaRelay09()
        ForwarderKappa2.KappaRelay01()
    End Sub

    Public Shared Sub LambdaRelay10()
        LambdaRelay06()
    End Sub

    Public Shared Sub LambdaRelay11()
        ForwarderKappa2.KappaRelay03()
    End Sub

    Public Shared Sub LambdaRelay12()
        ForwarderKappa2.KappaRelay09()
    End Sub

    Public Shared Sub LambdaRelay13()
        ForwarderKappa2.KappaRelay09()
    End Sub

    Public Shared Sub LambdaRelay14()
        ForwarderKappa2.KappaRelay09()
    End Sub

End Class

Public Class ForwarderMu


    Public Shared Sub MuRelay01()
        ForwarderKappa2.KappaRelay06()
    End Sub


    Public Shared Sub MuRelay02()
        ForwarderLambda2.LambdaRelay06()
    End Sub


    Public Shared Sub MuRelay03()
        ForwarderKappa2.KappaRelay07()
    End Sub


    Public Shared Sub MuRelay04()
        ForwarderLambda2.LambdaRelay09()
    End Sub


    Public Shared Sub MuRelay05()
        ForwarderKappa2.KappaRelay09()
    End Sub

    Public Shared Sub MuRelay06()
        ForwarderLambda2.LambdaRelay11()
    End Sub

    Public Shared Sub MuRelay07()
        ForwarderKappa2.KappaRelay11()
    End Sub

    Public Shared Sub MuRelay08()
        MuRelay03()
    End Sub

    Public Shared Sub MuRelay09()
        ForwarderLambda2.LambdaRelay01()
    End Sub

    Public Shared Sub MuRelay10()
        MuRelay06()
    End Sub

    Public Shared Sub MuRelay11()
        ForwarderLambda2.LambdaRelay03()
    End Sub

    Public Shared Sub MuRelay12()
        ForwarderLambda2.LambdaRelay09()
    End Sub

    Public Shared Sub MuRelay13()
        ForwarderLambda2.LambdaRelay09()
    End Sub

    Public Shared Sub MuRelay14()
        ForwarderLambda2.LambdaRelay09()
    End Sub

End Class

Public Class ForwarderNu


    Public Shared Sub NuRelay01()
        ForwarderLambda2.LambdaRelay06()
    End Sub

    Public Shared Sub NuRelay02()
        ForwarderMu.MuRelay06()
    End Sub

    Public Shared Sub NuRelay03()
        ForwarderLambda2.LambdaRelay07()
    End Sub

    Public Shared Sub NuRelay04()
        ForwarderMu.MuRelay09()
    End Sub

    Public Shared Sub NuRelay05()
        ForwarderLambda2.LambdaRelay09()
    End Sub

    Public Shared Sub NuRelay06()
        ForwarderMu.MuRelay11()
    End Sub

    Public Shared Sub NuRelay07()
        ForwarderLambda2.LambdaRelay11()
    End Sub

    Public Shared Sub NuRelay08()
        NuRelay03()
    End Sub

    Public Shared Sub NuRelay09()
        ForwarderMu.MuRelay01()
    End Sub

    Public Shared Sub NuRelay10()
        NuRelay06()
    End Sub

    Public Shared Sub NuRelay11()
        ForwarderMu.MuRelay03()
    End Sub

    Public Shared Sub NuRelay12()
        ForwarderMu.MuRelay09()
    End Sub

    Public Shared Sub NuRelay13()
        ForwarderMu.MuRelay09()
    End Sub

    Public Shared Sub NuRelay14()
        ForwarderMu.MuRelay09()
    End Sub

End Class

Public Class ForwarderXi2

    Public Shared Sub XiRelay01()
        ForwarderMu.MuRelay06()
    End Sub

    Public Shared Sub XiRelay02()
        ForwarderNu.NuRelay06()
    End Sub

    Public Shared Sub XiRelay03()
        ForwarderMu.MuRelay07()
    End Sub

    Public Shared Sub XiRelay04()
        ForwarderNu.NuRelay09()
    End Sub

    Public Shared Sub XiRelay05()
        ForwarderMu.MuRelay09()
    End Sub

    Public Shared Sub XiRelay06()
        ForwarderNu.NuRelay11()
    End Sub

    Public Shared Sub XiRelay07()
        ForwarderMu.MuRelay11()
    End Sub

    Public Shared Sub XiRelay08()
        XiRelay03()
    End Sub

    Public Shared Sub XiRelay09()
        ForwarderNu.NuRelay01()
    End Sub

    Public Shared Sub XiRelay10()
        XiRelay06()
    End Sub

    Public Shared Sub XiRelay11()
        ForwarderNu.NuRelay03()
    End Sub

    Public Shared Sub XiRelay12()
        ForwarderNu.NuRelay09()
    End Sub

    Public Shared Sub XiRelay13()
        ForwarderNu.NuRelay09()
    End Sub

    Public Shared Sub XiRelay14()
        ForwarderNu.NuRelay09()
    End Sub

End Class

Public Class ForwarderOmicron


    Public Shared Sub OmicronRelay01()
        ForwarderNu.NuRelay06()
    End Sub

    Public Shared Sub OmicronRelay02()
        ForwarderXi2.XiRelay06()
    End Sub

    Public Shared Sub OmicronRelay03()
        ForwarderNu.NuRelay07()
    End Sub

    Public Shared Sub OmicronRelay04()
        ForwarderXi2.XiRelay09()
    End Sub

    Public Shared Sub OmicronRelay05()
        ForwarderNu.NuRelay09()
    End Sub

    Public Shared Sub OmicronRelay06()
        ForwarderXi2.XiRelay11()
    End Sub

    Public Shared Sub OmicronRelay07()
        ForwarderNu.NuRelay11()
    End Sub

    Public Shared Sub OmicronRelay08()
        OmicronRelay03()
    End Sub

    Public Shared Sub OmicronRelay09()
        ForwarderXi2.XiRelay01()
    End Sub

    Public Shared Sub OmicronRelay10()
        OmicronRelay06()
    End Sub

    Public Shared Sub OmicronRelay11()
        ForwarderXi2.XiRelay03()
    End Sub

    Public Shared Sub OmicronRelay12()
        ForwarderXi2.XiRelay09()
    End Sub

    Public Shared Sub OmicronRelay13()
        ForwarderXi2.XiRelay09()
    End Sub

    Public Shared Sub OmicronRelay14()
        ForwarderXi2.XiRelay09()
    End Sub

End Class

Public Class ForwarderPi2

    Public Shared Sub PiRelay01()
        ForwarderXi2.XiRelay06()
    End Sub

    Public Shared Sub PiRelay02()
        ForwarderOmicron.OmicronRelay06()
    End Sub

    Public Shared Sub PiRelay03()
        ForwarderXi2.XiRelay07()
    End Sub

    Public Shared Sub PiRelay04()
        ForwarderOmicron.OmicronRelay09()
    End Sub

    Public Shared Sub PiRelay05()
        ForwarderXi2.XiRelay09()
    End Sub

    Public Shared Sub PiRelay06()
        ForwarderOmicron.OmicronRelay11()
    End Sub

    Public Shared Sub PiRelay07()
        ForwarderXi2.XiRelay11()
    End Sub

    Public Shared Sub PiRelay08()
        PiRelay03()
    End Sub

    Public Shared Sub PiRelay09()
        ForwarderOmicron.OmicronRelay01()
    End Sub

    Public Shared Sub PiRelay10()
        PiRelay06()
    End Sub

    Public Shared Sub PiRelay11()
        ForwarderOmicron.OmicronRelay03()
    End Sub

    Public Shared Sub PiRelay12()
        ForwarderOmicron.OmicronRelay09()
    End Sub

    Public Shared Sub PiRelay13()
        ForwarderOmicron.OmicronRelay09()
    End Sub

    Public Shared Sub PiRelay14()
        ForwarderOmicron.OmicronRelay09()
    End Sub

End Class

Public Class ForwarderRho2

    Public Shared Sub RhoRelay01()
        ForwarderOmicron.OmicronRelay06()
    End Sub

    Public Shared Sub RhoRelay02()
        ForwarderPi2.PiRelay06()
    End Sub

    Public Shared Sub RhoRelay03()
        ForwarderOmicron.OmicronRelay07()
    End Sub

    Public Shared Sub RhoRelay04()
        ForwarderPi2.PiRelay09()
    End Sub

    Public Shared Sub RhoRelay05()
        ForwarderOmicron.OmicronRelay09()
    End Sub

    Public Shared Sub RhoRelay06()
        ForwarderPi2.PiRelay11()
    End Sub

    Public Shared Sub RhoRelay07()
        ForwarderOmicron.OmicronRelay11()
    End Sub

    Public Shared Sub RhoRelay08()
        RhoRelay03()
    End Sub

    Public Shared Sub RhoRelay09()
        ForwarderPi2.PiRelay01()
    End Sub

    Public Shared Sub RhoRelay10()
        RhoRelay06()
    End Sub

    Public Shared Sub RhoRelay11()
        ForwarderPi2.PiRelay03()
    End Sub

    Public Shared Sub RhoRelay12()
        ForwarderPi2.PiRelay09()
    End Sub

    Public Shared Sub RhoRelay13()
        ForwarderPi2.PiRelay09()
    End Sub

    Public Shared Sub RhoRelay14()
        ForwarderPi2.PiRelay09()
    End Sub

End Class

Public Class ForwarderSigma2

    Public Shared Sub SigmaRelay01()
        ForwarderPi2.PiRelay06()
    End Sub

    Public Shared Sub SigmaRelay02()
        ForwarderRho2.RhoRelay06()
    End Sub

    Public Shared Sub SigmaRelay03()
        ForwarderPi2.PiRelay07()
    End Sub

    Public Shared Sub SigmaRelay04()
        ForwarderRho2.RhoRelay09()
    End Sub

    Public Shared Sub SigmaRelay05()
        ForwarderPi2.PiRelay09()
    End Sub

    Public Shared Sub SigmaRelay06()
        ForwarderRho2.RhoRelay11()
    End Sub

    Public Shared Sub SigmaRelay07()
        ForwarderPi2.PiRelay11()
    End Sub

    Public Shared Sub SigmaRelay08()
        SigmaRelay03()
    End Sub

    Public Shared Sub SigmaRelay09()
        ForwarderRho2.RhoRelay01()
    End Sub

    Public Shared Sub SigmaRelay10()
        SigmaRelay06()
    End Sub

    Public Shared Sub SigmaRelay11()
        ForwarderRho2.RhoRelay03()
    End Sub

    Public Shared Sub SigmaRelay12()
        ForwarderRho2.RhoRelay09()
    End Sub

    Public Shared Sub SigmaRelay13()
        ForwarderRho2.RhoRelay09()
    End Sub

    Public Shared Sub SigmaRelay14()
        ForwarderRho2.RhoRelay09()
    End Sub

End Class

''' <summary>
''' End calls by number: 01 CheckInvoices; 02 and 07 PoolVendors; 03, 08 and 09 CheckContacts; 04,
''' 11 and 12 to 14 PoolContacts; 05, 06 and 10 CheckVendors.
''' </summary>
Public Class ForwarderTau2

    Public Shared Sub TauRelay01()
        ForwarderRho2.RhoRelay06()
    End Sub

    Public Shared Sub TauRelay02()
        ForwarderSigma2.SigmaRelay06()
    End Sub

    Public Shared Sub TauRelay03()
        ForwarderRho2.RhoRelay07()
    End Sub

    Public Shared Sub TauRelay04()
        ForwarderSigma2.SigmaRelay09()
    End Sub

    Public Shared Sub TauRelay05()
        ForwarderRho2.RhoRelay09()
    End Sub

    Public Shared Sub TauRelay06()
        ForwarderSigma2.SigmaRelay11()
    End Sub

    Public Shared Sub TauRelay07()
        ForwarderRho2.RhoRelay11()
    End Sub

    Public Shared Sub TauRelay08()
        TauRelay03()
    End Sub

    ''' <summary>
    ''' Deepest kind of chain in the file, twelve relays before the end call: SigmaRelay01,
    ''' PiRelay06, OmicronRelay11, XiRelay03, MuRelay07, KappaRelay11, IotaRelay03, EtaRelay07,
    ''' EpsilonRelay11, DeltaRelay03, BetaRelay07, then CheckContacts.
    ''' </summary>
    Public Shared Sub TauRelay09()
        ForwarderSigma2.SigmaRelay01()
    End Sub

    Public Shared Sub TauRelay10()
        TauRelay06()
    End Sub

    Public Shared Sub TauRelay11()
        ForwarderSigma2.SigmaRelay03()
    End Sub

    Public Shared Sub TauRelay12()
        ForwarderSigma2.SigmaRelay09()
    End Sub

    Public Shared Sub TauRelay13()
        ForwarderSigma2.SigmaRelay09()
    End Sub

    Public Shared Sub TauRelay14()
        ForwarderSigma2.SigmaRelay09()
    End Sub
End Class

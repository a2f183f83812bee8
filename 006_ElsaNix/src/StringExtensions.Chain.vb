Imports System.IO
Imports ElsaNix.Module1
Imports ElsaNix.Qt.Config

Module StringExtensions

    Sub RunSaveLocationSetupPrimary()
        WinFormBuildSaveLocationSet.AsPwToNiIfGe()
    End Sub

    Sub RunHelpAboutStepOne()
        BaseHelpAbout.ApplyWinFormSaveLocationThree()
    End Sub

    Sub RunSaveLocationSetupSecondary()
        WinFormBuildSaveLocationSet.VrLiDcYxUvTw()
    End Sub

    Sub RunHelpAboutStepTwo()
        BaseHelpAbout.ApplyWinFormSaveLocationFour()
    End Sub

    Sub RunSaveLocationSetupTertiary()
        WinFormBuildSaveLocationSet.MkFdAzWxWyWa()
    End Sub

    Sub RunHelpAboutStepThree()
        BaseHelpAbout.ApplyWinFormSaveLocationFive()
    End Sub

    Sub RunSaveLocationSetupQuaternary()
        WinFormBuildSaveLocationSet.XwRsPqOqQtUy()
    End Sub

    Sub DelegateToSaveLocationSecondary()
        RunSaveLocationSetupSecondary()
    End Sub

    Sub RunHelpAboutStepFour()
        BaseHelpAbout.ApplyBaseConfigOne()
    End Sub

    Sub DelegateToHelpAboutStepThree()
        RunHelpAboutStepThree()
    End Sub

    Sub RunHelpAboutStepFive()
        BaseHelpAbout.ApplyBaseConfigTwo()
    End Sub
End Module

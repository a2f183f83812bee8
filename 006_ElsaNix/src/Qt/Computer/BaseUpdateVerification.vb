' Stand-in for the vendor's update check (BaseUpdateVerification): it asks no server and reports no newer version.
Namespace QT.Computer
Public Class BaseUpdateVerification
    ''' <summary>True when a newer version is out; the stand-in asks no server, so there is none.</summary>
    Public Shared Function CheckUpdataVerier() As Boolean
        Return False
    End Function
End Class
End Namespace

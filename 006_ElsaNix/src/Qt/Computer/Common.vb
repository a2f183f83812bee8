Namespace QT.Computer
Public Class Common

    ''' <summary>
    ''' Dumps manifest resource names of an assembly loaded by path, then each key and value of one
    ''' culture's resource set, to debug output.
    ''' </summary>
    Public Sub ReflectionGetResource()

        Dim Assembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(ResourceKeys._510())

        Dim Assemilist() As String = Assembly.GetManifestResourceNames
        For Each obj In Assemilist
            System.Diagnostics.Debug.WriteLine(obj)
        Next

        Dim Resman As System.Resources.ResourceManager = System.Resources.ResourceManager.CreateFileBasedResourceManager(ResourceKeys._511(), ResourceKeys._512, Nothing)
        Dim BlockMessage As String = Resman.GetString(ResourceKeys._513)

        Dim locale As System.Globalization.CultureInfo = New System.Globalization.CultureInfo(ResourceKeys._500)
        ' True loads the set if needed; False turns off fallback to parent cultures, so only this
        ' exact culture's entries are listed.
        Dim rm2 = Resman.GetResourceSet(locale, True, False)
        Dim ide As System.Collections.IDictionaryEnumerator = rm2.GetEnumerator
        ide.Reset()
        While ide.MoveNext()
            ' Entries with a null key or value are skipped.
            If IsNothing(ide.Key) OrElse IsNothing(ide.Value) Then
            Else
                System.Diagnostics.Debug.WriteLine(ide.Key.ToString & ResourceKeys._299() & ide.Value.ToString)
            End If
        End While


    End Sub

End Class
End Namespace

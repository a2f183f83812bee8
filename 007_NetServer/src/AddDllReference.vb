' Ensures the XML document at projectPath holds a reference element for one fixed library. If it
' is missing, the code adds one with a path child and saves the file. Both methods run the same
' steps and differ only in the name and path they read from MessageTexts and MConfig. Failures in
' loading, querying or saving are reported through MInfo and MLog and are not rethrown.
Imports NetConfig

Public Class AddDllReference

    ''' <summary>
    ''' Uses MessageTexts._501 as the name and MConfig.BaseProjectLangWpfDllPath as the source path;
    ''' otherwise it matches AddDllReferenceIfMissing step for step.
    ''' </summary>
    Public Shared Sub AddDllReferenceIfMissingWpf(projectPath As String)
        Try
            Dim dllName As String = MessageTexts._501
            Dim dllSource As String = MConfig.BaseProjectLangWpfDllPath
            Dim doc As New Xml.XmlDocument()
            doc.Load(projectPath)


            ' In XPath 1.0 an unprefixed name matches only elements in no namespace, so a root
            ' with a default namespace needs a bound prefix in the query.
            Dim nsManager As New Xml.XmlNamespaceManager(doc.NameTable)
            Dim rootNamespace As String = doc.DocumentElement.NamespaceURI
            nsManager.AddNamespace(MessageTexts._488, If(String.IsNullOrEmpty(rootNamespace), String.Empty, rootNamespace))
            ' The format placeholders get an empty prefix when the root has no namespace, and _489
            ' otherwise.
            Dim nsPrefix As String = If(String.IsNullOrEmpty(rootNamespace), String.Empty, MessageTexts._489)

            Dim xpathToFind As String = String.Format(MessageTexts._490, nsPrefix, dllName)
            ' When a match exists, the document is left unchanged and the file is not rewritten.
            Dim referenceNode As Xml.XmlNode = doc.SelectSingleNode(xpathToFind, nsManager)

            If referenceNode Is Nothing Then
                ' The new reference goes under the first matching group node; a new group is
                ' appended to the root only when none exists.
                Dim itemGroup As Xml.XmlNode = doc.SelectSingleNode(String.Format(MessageTexts._491, nsPrefix, nsPrefix), nsManager)
                If itemGroup Is Nothing Then
                    itemGroup = doc.CreateElement(MessageTexts._492, rootNamespace)
                    doc.DocumentElement.AppendChild(itemGroup)
                End If

                ' Elements are created in the root's namespace so they match the existing
                ' elements; an empty namespace yields unqualified elements.
                Dim refElement As Xml.XmlElement = doc.CreateElement(MessageTexts._493, rootNamespace)
                refElement.SetAttribute(MessageTexts._494, dllName)

                Dim hintPathElement As Xml.XmlElement = doc.CreateElement(MessageTexts._495, rootNamespace)
                hintPathElement.InnerText = dllSource
                refElement.AppendChild(hintPathElement)

                itemGroup.AppendChild(refElement)
                ' The save happens only on this branch and overwrites the file in place.
                doc.Save(projectPath)
                MInfo.Send(InfoType.Output, MessageTexts._496 & dllName & Common.GetTargetFramework(dllSource), ShowLogType.Log)
            Else
                ' The already-present case is reported only when MIsDebug is set.
                If MIsDebug Then
                    MInfo.Send(InfoType.Output, MessageTexts._497 & dllName & MessageTexts._498, ShowLogType.Log)
                End If
            End If
        Catch ex As Exception
            ' The method still returns normally, so callers cannot tell success from failure.
            MInfo.Send(InfoType.Error, MultiLangDll.StringExtensions.Mu(MessageTexts._499) & ex.Message, ShowLogType.Log)
            MLog.WriteLog(MessageTexts._500, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the WPF variant, using MessageTexts._195 and MConfig.BaseProjectLangDllPath.
    ''' </summary>
    Public Shared Sub AddDllReferenceIfMissing(projectPath As String)
        Try
            Dim dllName As String = MessageTexts._195
            Dim dllSource As String = MConfig.BaseProjectLangDllPath
            Dim doc As New Xml.XmlDocument()
            doc.Load(projectPath)

            Dim nsManager As New Xml.XmlNamespaceManager(doc.NameTable)
            Dim rootNamespace As String = doc.DocumentElement.NamespaceURI
            nsManager.AddNamespace(MessageTexts._488, If(String.IsNullOrEmpty(rootNamespace), String.Empty, rootNamespace))
            Dim nsPrefix As String = If(String.IsNullOrEmpty(rootNamespace), String.Empty, MessageTexts._489)

            Dim xpathToFind As String = String.Format(MessageTexts._490, nsPrefix, dllName)
            Dim referenceNode As Xml.XmlNode = doc.SelectSingleNode(xpathToFind, nsManager)

            If referenceNode Is Nothing Then
                Dim itemGroup As Xml.XmlNode = doc.SelectSingleNode(String.Format(MessageTexts._491, nsPrefix, nsPrefix), nsManager)
                If itemGroup Is Nothing Then
                    itemGroup = doc.CreateElement(MessageTexts._492, rootNamespace)
                    doc.DocumentElement.AppendChild(itemGroup)
                End If

                Dim refElement As Xml.XmlElement = doc.CreateElement(MessageTexts._493, rootNamespace)
                refElement.SetAttribute(MessageTexts._494, dllName)

                Dim hintPathElement As Xml.XmlElement = doc.CreateElement(MessageTexts._495, rootNamespace)
                hintPathElement.InnerText = dllSource
                refElement.AppendChild(hintPathElement)

                itemGroup.AppendChild(refElement)
                doc.Save(projectPath)
                MInfo.Send(InfoType.Output, MessageTexts._496 & dllName & Common.GetTargetFramework(dllSource), ShowLogType.Log)
            Else
                If MIsDebug Then
                    MInfo.Send(InfoType.Output, MessageTexts._497 & dllName & MessageTexts._498, ShowLogType.Log)
                End If
            End If
        Catch ex As Exception
            MInfo.Send(InfoType.Error, MultiLangDll.StringExtensions.Mu(MessageTexts._499) & ex.Message, ShowLogType.Log)
            MLog.WriteLog(MessageTexts._500, ex)
        End Try
    End Sub
End Class

Imports System
Imports Microsoft.Build.Execution
Imports Microsoft.Build.Logging

''' <summary>
''' Edits a project file's XML in place to add one item element whose attribute holds the name from
''' MessageTexts._195. Files whose output type fails the check, and files that already contain that
''' item, are left untouched.
''' </summary>
Public Class AddGlobalNamespace


    ''' <summary>
    ''' Loads projectPath as XML, checks it, and saves it back to the same path only when a new
    ''' element was appended. Any exception is reported through MInfo and logged, and is never
    ''' rethrown to the caller.
    ''' </summary>
    Public Shared Sub AddGlobalNamespaceSmart(ByVal projectPath As String)
        Try

            Dim MImportName As String = MessageTexts._195()
            Dim xmlDoc As New System.Xml.XmlDocument()
            xmlDoc.Load(projectPath)


            ' Both flags come only from the path's ending, compared case-insensitively. A path
            ' that matches neither still reaches the insertion below, without the output type
            ' check.
            Dim IsSdkProject As Boolean = projectPath.EndsWith(MessageTexts._502(), StringComparison.OrdinalIgnoreCase)
            Dim IsVbProj As Boolean = projectPath.EndsWith(MessageTexts._503(), StringComparison.OrdinalIgnoreCase)

            If IsVbProj Then




                ' The MessageTexts._488 prefix is bound to the root's namespace URI so that XPath
                ' can match elements in a default namespace. Without a prefix, namespaced elements
                ' would not be found.
                Dim nsmgr As New System.Xml.XmlNamespaceManager(xmlDoc.NameTable)
                nsmgr.AddNamespace(MessageTexts._488(), xmlDoc.DocumentElement.NamespaceURI)
                Dim MOutputTypeNode As System.Xml.XmlNode = xmlDoc.SelectSingleNode(MessageTexts._504(), nsmgr)


                ' A project with no node matching the output type XPath is returned from
                ' unchanged.
                If MOutputTypeNode IsNot Nothing Then


                    ' The text is lowercased before the Contains checks. A match on any one of the
                    ' six texts accepts the project.
                    Dim MOutputType As String = MOutputTypeNode.InnerText.ToLower()
                    Dim MIsValidProjectType As Boolean = _
                            MOutputType.Contains(MessageTexts._505()) OrElse _
                            MOutputType.Contains(MessageTexts._506()) OrElse _
                            MOutputType.Contains(MessageTexts._507()) OrElse _
                            MOutputType.Contains(MessageTexts._508()) OrElse _
                            MOutputType.Contains(MessageTexts._509()) OrElse _
                            MOutputType.Contains(MessageTexts._510())

                    ' An output type that is not accepted is printed to the console and a tip is
                    ' sent. Nothing is saved.
                    If MIsValidProjectType = False Then
                        Console.WriteLine(String.Format(MessageTexts._511(), MOutputType))
                        MInfo.Send(NetConfig.InfoType.Tip, MessageTexts._512(), NetConfig.ShowLogType.Lable)
                        Return
                    End If
                Else

                    Return
                End If

            End If


            ' A second namespace manager is set up here because the first one exists only inside
            ' the IsVbProj branch.
            Dim namespaceUri As String = xmlDoc.DocumentElement.NamespaceURI
            Dim nsmgr0 As New System.Xml.XmlNamespaceManager(xmlDoc.NameTable)
            nsmgr0.AddNamespace(MessageTexts._488(), namespaceUri)


            ' The element name depends on IsSdkProject. The same name drives both the duplicate
            ' check and the new element, so calling this twice on one file adds only one element.
            Dim itemGroupName As String = If(IsSdkProject, MessageTexts._09(), MessageTexts._513())


            Dim xpathCheck As String = String.Format(MessageTexts._514(), itemGroupName, MImportName)
            Dim existingNode As System.Xml.XmlNode = xmlDoc.SelectSingleNode(xpathCheck, nsmgr0)

            If existingNode IsNot Nothing Then
                If MIsDebug Then MInfo.Send(NetConfig.InfoType.Tip, MessageTexts._515() & MImportName, NetConfig.ShowLogType.Lable)
                Return
            End If


            Dim xpathItemGroup As String = String.Format(MessageTexts._516(), itemGroupName)
            ' When no matching group exists, a new element is appended as the last child of the
            ' root. It is created in the root's namespace so that it does not get an empty xmlns
            ' attribute.
            Dim targetItemGroup As System.Xml.XmlNode = xmlDoc.SelectSingleNode(xpathItemGroup, nsmgr0)

            If targetItemGroup Is Nothing Then
                targetItemGroup = xmlDoc.CreateElement(MessageTexts._492(), namespaceUri)
                xmlDoc.DocumentElement.AppendChild(targetItemGroup)
            End If


            Dim newImportNode As System.Xml.XmlElement = xmlDoc.CreateElement(itemGroupName, namespaceUri)
            newImportNode.SetAttribute(MessageTexts._494(), MImportName)
            targetItemGroup.AppendChild(newImportNode)


            ' This overwrites the original file. No earlier Return writes anything.
            xmlDoc.Save(projectPath)
            MInfo.Send(NetConfig.InfoType.Tip, MessageTexts._517() & MImportName, NetConfig.ShowLogType.Lable)

        Catch ex As Exception
            MInfo.Send(NetConfig.InfoType.Tip, MessageTexts._518() & ex.Message, NetConfig.ShowLogType.Lable)
            MLog.WriteLog(MessageTexts._519(), ex)
        End Try
    End Sub


End Class

' Two Roslyn syntax rewriters, one for C# and one for Visual Basic, walk a syntax tree and look
' for assembly-level NeutralResourcesLanguage and SatelliteContract attributes. Each match goes
' into VInfo.VLangSyntaxList, the list of the DocInfo passed to the constructor, as a pair. The
' key names the attribute kind and the value is the syntax node itself. Every node is then handed
' on to the base rewriter unaltered.
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.CSharp.Syntax
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax

Public Class DocLangAttrableVisitorCharp
    Inherits Microsoft.CodeAnalysis.CSharp.CSharpSyntaxRewriter
    Public VInfo As Arh.ProjectHnadler.DocInfo = Nothing
    Public Sub New(ByRef Vitem As Arh.ProjectHnadler.DocInfo)
        ' Passing False tells the base rewriter not to descend into structured trivia such as
        ' directives and documentation comments.
        MyBase.New(False)
        VInfo = Vitem
    End Sub
    Public Overrides Function VisitAttributeList(node As Microsoft.CodeAnalysis.CSharp.Syntax.AttributeListSyntax) As SyntaxNode
        If node.Attributes.Count > 0 Then
            If Not IsNothing(node.Target) Then
                ' Both sides are lowercased, so "assembly" and "Assembly" both match. Only the
                ' first attribute in the list is checked, so in [assembly: Foo,
                ' NeutralResourcesLanguage("en")] nothing is recorded.
                If node.Target.GetFirstToken.ValueText.ToLower = "Assembly".ToLower Then
                    ' This is a substring test on the name text, so
                    ' "NeutralResourcesLanguageAttribute" and
                    ' "System.Resources.NeutralResourcesLanguage" match as well.
                    If node.Attributes(0).Name.ToFullString.ToLower.IndexOf("NeutralResourcesLanguage".ToLower) > -1 Then
                        VInfo.VLangSyntaxList.Add(New KeyValuePair(Of String, Object)("LangAttribute_NeutralResourcesLanguage", node))
                        WriteLog("Find:Attr:" + node.ToFullString + ":" + node.GetLocation.SourceTree.FilePath, BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
                    End If
                End If
                If node.Target.GetFirstToken.ValueText.ToLower = "Assembly".ToLower Then
                    If node.Attributes(0).Name.ToFullString.ToLower.IndexOf("SatelliteContract".ToLower) > -1 Then
                        VInfo.VLangSyntaxList.Add(New KeyValuePair(Of String, Object)("LangAttribute_SatelliteContract", node))
                        WriteLog("Find:Attr:" + node.ToFullString + ":" + node.GetLocation.SourceTree.FilePath, BNBaseSharedLib.ShowLogType.ShowBNPrintOrLog)
                    End If
                End If
            End If
        End If
        Return MyBase.VisitAttributeList(node)
    End Function
End Class
Public Class DocLangAttrableVisitorVB
    Inherits Microsoft.CodeAnalysis.VisualBasic.VisualBasicSyntaxRewriter
    Private vSemanticModel As SemanticModel = Nothing
    Public VInfo As Arh.ProjectHnadler.DocInfo = Nothing
    Public Sub New(ByRef Vitem As Arh.ProjectHnadler.DocInfo)
        MyBase.New(False)
        VInfo = Vitem
    End Sub
    ''' <summary>
    ''' In Visual Basic an &lt;Assembly: ...&gt; line is an AttributesStatement, and its target sits
    ''' on each attribute rather than on the list.
    ''' </summary>
    Public Overrides Function VisitAttributesStatement(node As AttributesStatementSyntax) As SyntaxNode
        Dim VText As String = node.ToFullString.Trim.ToLower
        ' These checks keep the (0) indexing below from running on an empty list or on an
        ' attribute without a target.
        If node.AttributeLists.LongCount > 0 AndAlso node.AttributeLists(0).Attributes.Count > 0 AndAlso
            Not IsNothing(node.AttributeLists(0).Attributes(0).Target) Then

            If node.AttributeLists(0).Attributes(0).Target.AttributeModifier.ValueText.ToLower = "Assembly".ToLower Then


                If node.AttributeLists(0).Attributes(0).Name.ToFullString.ToLower.IndexOf("NeutralResourcesLanguage".ToLower) > -1 Then
                    VInfo.VLangSyntaxList.Add(New KeyValuePair(Of String, Object)("LangAttribute_NeutralResourcesLanguage", node))
                End If
                ' This repeats the assembly-target test for the SatelliteContract case and, unlike
                ' the C# visitor, logs nothing.
                If node.AttributeLists(0).Attributes(0).Target.AttributeModifier.ValueText.ToLower = "Assembly".ToLower Then
                    If node.AttributeLists(0).Attributes(0).Name.ToFullString.ToLower.IndexOf("SatelliteContract".ToLower) > -1 Then
                        VInfo.VLangSyntaxList.Add(New KeyValuePair(Of String, Object)("LangAttribute_SatelliteContract", node))
                    End If
                End If
            End If
        End If
        Return MyBase.VisitAttributesStatement(node)
    End Function
End Class

' Walks a C# syntax tree and records assembly-level attribute lists into the document item it was
' built with. A list is recorded when its first attribute name mentions mute or reactiveui. The
' tree itself is returned unchanged.
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.Collections.Immutable
Imports Microsoft.Build.Construction
Imports Microsoft.Build.Evaluation
Imports Microsoft.Build.Locator
Imports Microsoft.Build.Logging
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.CSharp
Imports Microsoft.CodeAnalysis.CSharp.Syntax
Imports Microsoft.CodeAnalysis.MSBuild
Imports Newtonsoft.Json
Imports NetConfig

Public Class DocLangAttrableVisitorCharp
    Inherits CSharpSyntaxRewriter
    ''' <summary>
    ''' Item that receives the matches; each hit is added to its VSyntaxList, keyed by the name of
    ''' the matching DocItem list.
    ''' </summary>
    Public VInfo As ProjectHost.ProjectHnadler.DocItem = Nothing

    Public Sub New(ByRef Vitem As ProjectHost.ProjectHnadler.DocItem)
        ' False keeps the rewriter out of structured trivia, so attributes inside such trivia are
        ' never visited.
        MyBase.New(False)
        VInfo = Vitem
    End Sub

    Public Overrides Function VisitAttributeList(node As AttributeListSyntax) As SyntaxNode
        Const V_Mute As String = "mute"
        Const V_Reactiveui As String = "reactiveui"
        If node.Attributes.Count > 0 AndAlso Not IsNothing(node.Target) Then
            ' Only the first attribute of the list is tested, by a case-insensitive substring
            ' search on its full name text; for example [assembly: MuteConfig] matches because
            ' "muteconfig" contains "mute".
            If node.Target.GetFirstToken().ValueText.ToLower() = "assembly".ToLower() AndAlso node.Attributes(0).Name.ToFullString().ToLower().IndexOf(V_Mute) > -1 Then
                VInfo.VSyntaxList.Add(New KeyValuePair(Of String, Object)(NameOf(ProjectHost.ProjectHnadler.DocItem.VSyntaxMuteList), node))
                StringExtensions.WriteLog($"Scan Add Mute:{node.ToFullString()}---{node.GetLocation.SourceTree.FilePath}", ShowLogType.Debug)
            End If

            ' This check is independent of the one above, so a name containing both words is
            ' recorded under both keys.
            If node.Target.GetFirstToken().ValueText.ToLower() = "assembly".ToLower() AndAlso node.Attributes(0).Name.ToFullString().ToLower().IndexOf(V_Reactiveui) > -1 Then
                VInfo.VSyntaxList.Add(New KeyValuePair(Of String, Object)(NameOf(ProjectHost.ProjectHnadler.DocItem.VSyntaxReactiveuiList), node))
                StringExtensions.WriteLog($"Scan Add Reactiveui:{node.ToFullString()}---{node.GetLocation.SourceTree.FilePath}", ShowLogType.Debug)
            End If
        End If

        ' Returning the base result keeps the walk going into child nodes; nothing is replaced, so
        ' the tree comes back unchanged.
        Return MyBase.VisitAttributeList(node)
    End Function

End Class

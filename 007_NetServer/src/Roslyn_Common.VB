Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.Text
Imports System.Runtime.Loader

Public Class Roslyn_Common
    Public Shared Function UpdateDocument(ByRef OldDoc As Document, NewDocContent As String) As Document
        Try
            Dim co = OldDoc.GetSyntaxTreeAsync.Result
            Dim NewDocText = SourceText.From(NewDocContent, co.Encoding, SourceHashAlgorithm.Sha1)
            Dim NewDoc = OldDoc.WithText(NewDocText)
            Dim d = NewDoc.Project.Solution
            Mproject = NewDoc.Project
            MCompilation = MCompilation.ReplaceSyntaxTree(co, NewDoc.GetSyntaxTreeAsync.Result)
            Return NewDoc
        Catch ex As Exception
            MLog.WriteLog(MessageTexts._401(), ex)
        End Try
        Return Nothing
    End Function
    Public Shared Function UpdateDocument(ByRef OldDoc As Document, ByRef NewDoc As Document) As Document
        Dim NewDocText = NewDoc.GetTextAsync.Result
        Dim NewDocContent = NewDocText.ToString
        Return UpdateDocument(OldDoc, NewDocContent)
    End Function

    Public Sub New()

    End Sub



End Class

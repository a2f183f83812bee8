' Walks a parsed C# tree with a Roslyn rewriter to find offsets in the source text where code can
' be inserted, and stores them in public fields for the caller to read after the visit. Only
' classes whose own name matches Attribute_Class_IdentifierToken are examined. For those classes
' it flags whether a method named Class_Initialize_IdentifierToken already exists. It records the
' position just inside the body of each method named DataNameText, and the position of the class's
' closing brace. Results build up across every matching class visited, so a reused instance keeps
' earlier results.
Imports Microsoft.CodeAnalysis

Namespace MainInsert
''' <summary>
''' 模块代码进行侦查，确定插入代码的位置
''' </summary>
Public Class MainVerifyVisitorcCharp
    Inherits CSharp.CSharpSyntaxRewriter
    ''' <summary>
    ''' 检查文件是否已经加载过模块
    ''' </summary>
    Public VIsAlreadyLoad As Boolean = False
    ''' <summary>
    ''' 用于确定模块的所有函数的插入点
    ''' </summary>
    Public VAllHandlerInsertPoint As List(Of Integer)
    ''' <summary>
    ''' 检查Class是否包含导出特性，如果包含将进行插入
    ''' </summary>
    Public VClassVerify As Boolean = False
    ''' <summary>
    ''' 用于确定Class定义块的结束底部的插入点
    ''' </summary>
    Public VClassEndInsertPoint As Integer = -1
    Public Sub New()
        ' False keeps the rewriter from descending into structured trivia such as documentation
        ' comments.
        MyBase.New(False)
        VAllHandlerInsertPoint = New List(Of Integer)
    End Sub
    ''' <summary>
    ''' 分析类定义块
    ''' </summary>
    Public Overrides Function VisitClassDeclaration(node As CSharp.Syntax.ClassDeclarationSyntax) As SyntaxNode
        '查找类的特性块
        Dim ChildToken = node.ChildTokens
        ' The direct identifier token of a class declaration is its name, so this matches the
        ' class name case-insensitively rather than anything in an attribute list.
        Dim FindExporAttribute = ChildToken.Where(Function(x) x.IsKind(CSharp.SyntaxKind.IdentifierToken) And x.ValueText.ToLower = Attribute_Class_IdentifierToken.ToLower())
        If FindExporAttribute.Count > 0 Then
            WriteLog("找到特性定义", NetConfig.ShowLogType.Debug)
            VClassVerify = True
        Else
            WriteLog("没找到导出类", NetConfig.ShowLogType.Debug)
            ' Classes that don't match are still passed to the base visit, so classes nested
            ' inside them still get checked.
            Return MyBase.VisitClassDeclaration(node)
        End If

        '检查已经加载了模块
        Dim FindInitialize = node.ChildNodes.Where(Function(x) x.IsKind(CSharp.SyntaxKind.MethodDeclaration))
        For Each j In FindInitialize
            Dim FindMainVerify = j.ChildTokens.Where(Function(x) x.IsKind(CSharp.SyntaxKind.IdentifierToken) And x.ValueText.ToLower = Class_Initialize_IdentifierToken.ToLower())
            ' VIsAlreadyLoad is only ever set to True, and it is not reset between classes.
            If FindMainVerify.Count > 0 Then VIsAlreadyLoad = True
        Next
        WriteLog($"已加载模块:{VIsAlreadyLoad.ToString}", NetConfig.ShowLogType.Debug)

        '查找事件插入点
        FindInitialize = node.ChildNodes.Where(Function(x) x.IsKind(CSharp.SyntaxKind.MethodDeclaration))
        For Each j In FindInitialize
            '判断确认函数是否已加载
            Dim FindMainVerify = j.ChildNodes
            Dim FindMainVerifyCount = j.ChildTokens.Where(Function(x) x.IsKind(CSharp.SyntaxKind.IdentifierToken) And x.ValueText.ToLower = DataNameText.ToLower())
            If FindMainVerifyCount.Count > 0 Then
                '找到块
                Dim FindMainVerifyBlock = j.ChildNodes.Where(Function(x) x.IsKind(CSharp.SyntaxKind.Block))
                If FindMainVerifyBlock.Count > 0 Then
                    Dim InsertPoint = FindMainVerifyBlock.First.ChildTokens.Where(Function(x) x.IsKind(CSharp.SyntaxKind.OpenBraceToken))
                    '记录插入点
                    Dim InsertTocken = InsertPoint.First
                    ' Start plus the length of the one-character brace gives the offset right
                    ' after '{'; for example, a brace at 120 yields 121.
                    VAllHandlerInsertPoint.Add(InsertTocken.GetLocation.SourceSpan.Start + InsertTocken.GetLocation.SourceSpan.Length)
                    WriteLog($"执行函数插入点{VAllHandlerInsertPoint.Last.ToString}", NetConfig.ShowLogType.Debug)
                End If
            End If
        Next
        WriteLog($"执行函数插入点数:{VAllHandlerInsertPoint.Count.ToString}", NetConfig.ShowLogType.Debug)

        'Class插入点
        Dim TockenList = node.ChildTokens
        Dim ClassEndPoint = TockenList.Where(Function(x) x.IsKind(CSharp.SyntaxKind.CloseBraceToken)).First
        ' This is the start of the closing brace, so text inserted here lands inside the class
        ' just before '}'; a later matching class overwrites this value.
        VClassEndInsertPoint = ClassEndPoint.GetLocation.SourceSpan.Start
        WriteLog($"Class插入点{VClassEndInsertPoint.ToString}", NetConfig.ShowLogType.Debug)

        Return MyBase.VisitClassDeclaration(node)
    End Function
End Class
End Namespace

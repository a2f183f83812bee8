' Walks a Visual Basic Windows Forms designer file with Roslyn and turns hard-coded strings that
' match a pattern into resource lookups. Visiting the tree fills the shared state:
' VisitClassStatement sets ClassName, VisitFieldDeclaration fills VFieldDeclaration and
' VFieldType, and VisitMethodStatement finds InitializeComponent and the end of its
' Me.SuspendLayout() call. InitialAllValue and the InitailAllControlInsertPoint methods can only
' run after that walk, since each returns at once when no InitializeComponent block was recorded.
' No text is changed here: every edit is queued as a FileTextEidt.ContentItem in the caller's
' VOpertion list, and every extracted string is added to the caller's VResxPropertyList under its
' resource key.
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax

Namespace WinLocal
''' <summary>
''' Used as a walker. Every override returns the base visit, so the tree comes back unchanged, and
''' the results are read from the public fields afterwards.
''' </summary>
Public Class WindowsVisitVB
    Inherits VisualBasicSyntaxRewriter

    ''' <summary>
    ''' Collects every string literal under the node it is started on, in visit order.
    ''' InitialAllValue uses it to gather the header texts inside a Columns.AddRange statement.
    ''' </summary>
    Class VisualGetStringLiteral
        Inherits VisualBasicSyntaxRewriter

        Public VList As New List(Of SyntaxNode)

        ''' <summary>
        ''' Calls the base visit after recording, so literals nested inside the expression are still
        ''' reached.
        ''' </summary>
        Public Overrides Function VisitLiteralExpression(node As LiteralExpressionSyntax) As SyntaxNode
            If node.IsKind(SyntaxKind.StringLiteralExpression) Then
                VList.Add(node)
            End If

            Return MyBase.VisitLiteralExpression(node)
        End Function
    End Class

    ''' <summary>
    ''' Splits one designer statement into a control name, a property path and a resource key. It
    ''' returns False when the statement should be skipped. Callers pass empty strings, so any
    ''' output this method does not set stays empty. For example, Me.Button1.Text = "x" gives
    ''' control Button1, property Text and key Button1.Text.
    ''' </summary>
    Public Function GetControlProeprtyName(ByRef ic As SyntaxNode, ByRef VControlName As String, ByRef VPropertynName As String, ByRef VResxName As String,
                                               ByRef VIsMedControl As Boolean) As Boolean
        ' A statement with no child nodes has no target to analyse.
        If ic.ChildNodes.Count() <= 0 Then
            Return False
        End If

        Try

            ' Only assignments and call statements can carry designer property values. Any other
            ' child of the method block, such as its header or End statement, is rejected here.
            If Not ic.IsKind(SyntaxKind.SimpleAssignmentStatement) And Not ic.IsKind(SyntaxKind.ExpressionStatement) Then
                Return False
            End If


            Dim ftm = ic

            ' An assignment has its target as a direct member-access child, so ftm stays on the
            ' statement. A call statement has an invocation child, and its member access is one
            ' level deeper.
            If ftm.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).Count > 0 Then
            ElseIf ftm.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).Count > 0 Then
                ftm = ftm.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).First
            Else
                Console.WriteLine()
                Return False
            End If




            ' For a call such as Me.ComboBox1.Items.AddRange(...), this is the callee
            ' Me.ComboBox1.Items.AddRange.
            Dim ClStr = ftm.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).First

            ' A direct Me child means a single-level access such as Me.Text, which is a property
            ' of the form itself. Its key gets the ResXId prefix, so the key is never mistaken for
            ' a control path.
            If ClStr.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.MeExpression)).Count > 0 Then
                VPropertynName = ClStr.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.IdentifierName)).First.GetFirstToken.GetIdentifierText
                VResxName = "ResXId" & VPropertynName
                ' If the name after Me is not a declared field, it is taken to be a form property,
                ' so the control becomes System.Windows.Forms.Form.
                If Not IsFieldExists(VPropertynName) Then
                    VControlName = "System.Windows.Forms.Form"
                End If

            Else
                ' GetPropertyName adds a trailing dot after each segment, for example
                ' "Items.AddRange." for the call above. The dot is trimmed just below.
                Call GetPropertyName(ClStr, VControlName, VPropertynName)
                If VPropertynName.EndsWith(".") Then
                    VPropertynName = VPropertynName.Substring(0, VPropertynName.Length - 1)
                End If
                ' An empty control name means the chain does not start from Me. For example,
                ' Column1.HeaderText has a property path of Column1.HeaderText. Such a path needs
                ' at least two segments and is reported as a non-Me control through VIsMedControl.
                If String.IsNullOrWhiteSpace(VControlName) Then
                    If VPropertynName.Split(".").Count < 2 Then
                        Return False
                    End If


                    VResxName = VPropertynName
                    VIsMedControl = True
                    Return True
                End If

                ' For example, control Button1 and property Text give the key Button1.Text.
                VResxName = VControlName & "." & VPropertynName

                ' Statements on names that are not declared fields, such as locals, are skipped.
                If Not IsFieldExists(VControlName) Then
                    Return False
                End If

            End If

        Catch ex As Exception
            ' An exception is only logged, and control falls through to Return True with whatever
            ' outputs were set before the failure.
            Call "GetControlProeprtyName".WriteLog(ex, NetConfig.ShowLogType.InfoLogType)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Holds the name from the last visited class statement. The resources line queued in
    ''' VisitMethodStatement puts it into GetType.
    ''' </summary>
    Public ClassName As String = String.Empty

    ''' <summary>
    ''' 获取类定义
    ''' </summary>
    Public Overrides Function VisitClassStatement(node As ClassStatementSyntax) As SyntaxNode
        ' Runs before the class's methods are visited, so ClassName is set by the time
        ' InitializeComponent is reached.
        ClassName = node.ChildTokens.Where(Function(x) x.IsKind(SyntaxKind.IdentifierToken)).First.GetIdentifierText
        VClassNameSyntaxNode = node
        Return MyBase.VisitClassStatement(node)
    End Function

    ''' <summary>
    ''' Searches the values of VFieldDeclaration, which are field names, not its syntax-node keys.
    ''' The check is case-sensitive.
    ''' </summary>
    Public Function IsFieldExists(ByVal Name As String)
        For Each item In VFieldDeclaration
            If item.Value = Name Then
                Return True
            End If
        Next

        Return False
    End Function


    ''' <summary>
    ''' Holds the first namespace name seen. Later namespace statements leave it unchanged.
    ''' </summary>
    Public VNameSpace As String = String.Empty
    Public Overrides Function VisitNamespaceStatement(node As NamespaceStatementSyntax) As SyntaxNode
        If String.IsNullOrWhiteSpace(VNameSpace) Then
            VNameSpace = node.Name.ToFullString
            If Not String.IsNullOrWhiteSpace(VNameSpace) Then
                ' Removes spaces and the two fixed substrings from the dotted name.
                VNameSpace = VNameSpace.Replace(" ", String.Empty).Replace("_00d6_", String.Empty).Replace("_005F_", String.Empty).Trim
            End If
        End If
        Return MyBase.VisitNamespaceStatement(node)
    End Function

    ''' <summary>
    ''' Maps each field declaration node to one field name. Because the key is the node, only the
    ''' first name of a multi-name declaration is stored; later names hit the duplicate log branch.
    ''' </summary>
    Public VFieldDeclaration As New Dictionary(Of SyntaxNode, String)

    Public VClassNameSyntaxNode As SyntaxNode = Nothing
    ''' <summary>
    ''' These fields are set by VisitMethodStatement when it finds InitializeComponent. Both
    ''' insert-point methods and InitialAllValue return early while the block is still Nothing.
    ''' </summary>
    Public VIsExistsInitializeComponent As Boolean = False
    Public VInitializeComponentMethodBlock As SyntaxNode = Nothing
    Public VInitializeComponentMethodStatement As SyntaxNode = Nothing
    ''' <summary>
    ''' The offset just past the full span of Me.SuspendLayout(), including its trailing trivia. It
    ''' stays 0 when no such call is found.
    ''' </summary>
    Public VMeSuspendLayoutStartPoint As Integer = 0
    ''' <summary>
    ''' Finds InitializeComponent by any identifier token on the method header. If several methods
    ''' match, the last one visited wins.
    ''' </summary>
    Public Overrides Function VisitMethodStatement(node As MethodStatementSyntax) As SyntaxNode
        Dim HasMthodName = False
        For Each col In node.ChildTokens
            If col.GetIdentifierText = ("InitializeComponent") Then
                HasMthodName = True
                Exit For
            End If
        Next
        If Not HasMthodName Then Return MyBase.VisitMethodStatement(node)
        VInitializeComponentMethodStatement = node
        VInitializeComponentMethodBlock = node.Parent
        VIsExistsInitializeComponent = True

        ' Every generated GetString and ApplyResources line relies on this local. It is placed
        ' after the method header's full span, which includes the header's line break, so it
        ' becomes the first line of the body.
        Dim VIsExistsInitializeComponentInsertStr As String = Space(8) & String.Format("Dim resources As New System.ComponentModel.ComponentResourceManager(GetType({0}))", ClassName) & BaseCommon.GetFileCodeScan_NewRowStr()
        VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Add, VInitializeComponentMethodStatement.FullSpan.Start + VInitializeComponentMethodStatement.FullSpan.Length,
                                        VIsExistsInitializeComponentInsertStr))

        Call ("点位：" & (VInitializeComponentMethodStatement.FullSpan.Start + VInitializeComponentMethodStatement.FullSpan.Length).ToString).WriteLog(NetConfig.ShowLogType.InfoLogType)

        ' Only the direct statements of the method block are scanned for the layout call.
        For Each col In node.Parent.ChildNodes
            If Not col.IsKind(SyntaxKind.ExpressionStatement) Then
                Continue For
            End If

            Dim LToken = col.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).ToArray
            If LToken.Count > 0 Then
                ' The text is compared after removing spaces and the same substrings as the
                ' namespace, and the compare ignores case. So "Me.SuspendLayout ( )" also matches.
                Dim MethodN = LToken.First().ToFullString.Replace("_00d6_", String.Empty).Replace("_005F_", String.Empty).Replace(" ", String.Empty).Trim
                If MethodN.ToLower = "Me.SuspendLayout()".ToLower Then
                    VMeSuspendLayoutStartPoint = col.FullSpan.Start + col.FullSpan.Length

                    Call ("点位2：" & VMeSuspendLayoutStartPoint.ToString).WriteLog(NetConfig.ShowLogType.InfoLogType)
                End If
            End If
        Next

        Return MyBase.VisitMethodStatement(node)
    End Function

    ''' <summary>
    ''' Maps each field name to its type's display string. It is seeded with the form's type name as
    ''' a pseudo-control. The insert-point methods loop over these keys, and InitialAllValue uses
    ''' the values to pick ComboBox or DataGridView handling.
    ''' </summary>
    Public VFieldType As New Dictionary(Of String, String)
    Public VFieldControlStartFirstPoint As New Dictionary(Of String, Integer)

    ''' <summary>
    ''' Shared with the caller. A duplicate key makes Dictionary.Add throw, which aborts handling of
    ''' the current statement.
    ''' </summary>
    Public VResxPropertyList As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Only strings that match this pattern through Common.RegexVerify are extracted. The
    ''' constructor always overwrites it.
    ''' </summary>
    Public VRegex As String = "[\u4e00-\u9fa5]"
    ''' <summary>
    ''' Shared with the caller. Edits are recorded as character offsets into the original source
    ''' text.
    ''' </summary>
    Public VOpertion As List(Of FileTextEidt.ContentItem) = Nothing

    Private vSemanticModel As SemanticModel = Nothing
    ''' <summary>
    ''' The dictionary and list are reference types, so the caller sees every entry added here.
    ''' </summary>
    Sub New(ByRef vSemanticModel As SemanticModel, ByRef VResxPropertyList As Dictionary(Of String, String), ByRef VOpertion As List(Of FileTextEidt.ContentItem), VRegex As String)
        Me.vSemanticModel = vSemanticModel
        Me.VResxPropertyList = VResxPropertyList
        Me.VOpertion = VOpertion
        Me.VRegex = VRegex

        ' The empty type lets the form key take part in the insert-point loops without any field
        ' declaration.
        VFieldType.Add("System.Windows.Forms.Form", String.Empty)
    End Sub

    ''' <summary>
    ''' 字段
    ''' </summary>
    Public Overrides Function VisitFieldDeclaration(node As FieldDeclarationSyntax) As SyntaxNode
        Try

            ' A declaration can hold several declarators, each with several names, for example Dim
            ' a, b As X.
            For Each col In node.Declarators
                For Each childn In col.Names
                    Try
                        Dim Vkey = childn.Identifier.ValueText
                        If Not VFieldDeclaration.ContainsKey(node) Then
                            VFieldDeclaration.Add(node, Vkey)
                        Else
                            Call ("字段重复" & Vkey & ": " & node.ToFullString).WriteLog(NetConfig.ShowLogType.InfoLogType)

                        End If

                        ' A name that is missing or blank gets no type entry.
                        If IsNothing(Vkey) Or String.IsNullOrWhiteSpace(Vkey) Then
                            Continue For
                        End If

                        ' Needs a semantic model built from the same syntax tree. Otherwise
                        ' GetDeclaredSymbol fails for these nodes, and the inner Try logs it.
                        Dim VSymbol = vSemanticModel.GetDeclaredSymbol(childn)
                        If IsNothing(VSymbol) Then Continue For

                        ' Only names whose declared symbol is a property get a type entry. Other
                        ' fields stay out of VFieldType and are never given an insert point.
                        If VSymbol.Kind = SymbolKind.Property Then
                            Dim MF = DirectCast(VSymbol, IPropertySymbol)
                            Dim tt = MF.Type.ToDisplayString()
                            Call ("字段 属性：" & Vkey & ": " & tt).WriteLog(NetConfig.ShowLogType.InfoLogType)

                            ' Fills in a type only where the existing entry is blank, so the
                            ' seeded form entry or an earlier type is not overwritten.
                            If VFieldType.ContainsKey(Vkey) Then
                                If String.IsNullOrWhiteSpace(VFieldType(Vkey)) Then
                                    VFieldType(Vkey) = tt
                                End If

                            Else
                                VFieldType.Add(Vkey, tt)
                            End If
                        End If
                    Catch ex As Exception
                        MLog.WriteLog("命名空间分析错误", ex)
                    End Try
                Next
            Next
            ' Both the normal path and the error path continue into the declaration's children.
            Return MyBase.VisitFieldDeclaration(node)
        Catch ex As Exception
            Call "字段分析错误".WriteLog(ex, NetConfig.ShowLogType.ErrorLogType)
        End Try
        Return MyBase.VisitFieldDeclaration(node)
    End Function

    ''' <summary>
    ''' Builds the property path from the right end of a member-access chain, then recurses toward
    ''' Me. The control name is the identifier right after Me.
    ''' </summary>
    Sub GetPropertyName(ByRef VSimpleMemberEx As MemberAccessExpressionSyntax, ByRef ControlName As String, ByRef PropertyName As String)
        Try
            ' The base case: Me.Button1 sets ControlName to Button1 and adds nothing to
            ' PropertyName.
            If VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.MeExpression)).Count > 0 Then
                ControlName = VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.IdentifierName)).First.GetFirstToken.GetIdentifierText
            Else
                ' Reverse order prepends the rightmost identifier first. For a.b, this gives "b."
                ' and then "a.b.".
                For Each col In VSimpleMemberEx.ChildNodes.Reverse

                    If col.IsKind(SyntaxKind.IdentifierName) Then
                        Dim tCstr = col.GetFirstToken.GetIdentifierText
                        PropertyName = tCstr & "." & PropertyName
                    End If

                Next


                ' A nested member access is the left part of the chain. For example,
                ' Me.ComboBox1.Items yields "Items." and then recurses into Me.ComboBox1.
                If VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).Count > 0 Then
                    Dim SimpleMemberEx = VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).First
                    GetPropertyName(SimpleMemberEx, ControlName, PropertyName)
                End If

            End If
        Catch ex As Exception
            Call "获得属性失败。".WriteLog(ex, NetConfig.ShowLogType.InfoLogType)
        End Try
    End Sub

    ''' <summary>
    ''' Semantic version of the insert point. For each VFieldType key it finds the last assignment
    ''' to that control after Me.SuspendLayout(). It then queues one line right after that
    ''' assignment: the form gets AutoScaleDimensions and each control gets
    ''' resources.ApplyResources.
    ''' </summary>
    Public Sub InitailAllControlInsertPoint()
        If IsNothing(VInitializeComponentMethodBlock) Then Return
        Dim VResxName = String.Empty
        Dim CtName = String.Empty
        Dim PropName = String.Empty
        Dim StartVInsertStart = VMeSuspendLayoutStartPoint
        Dim HasInit = False
        Dim tIsMedControl = False
        Dim IscludeCode = String.Empty

        ' Uses all descendant assignments, so assignments nested inside blocks of
        ' InitializeComponent are included.
        Dim Statements = VInitializeComponentMethodBlock.DescendantNodes().OfType(Of AssignmentStatementSyntax)()

        For Each item In VFieldType
            Try
                ' Each key starts from offset 0, so its insert point comes only from its own
                ' assignments.
                StartVInsertStart = 0
                HasInit = False
                PropName = String.Empty

                For Each col In Statements
                    ' Statements whose text contains either handler keyword are skipped. The
                    ' RemoveHandler check that follows only writes a blank console line.
                    If col.ToFullString.Contains("AddHandler") Then
                        Continue For
                    End If
                    If col.ToFullString.Contains("RemoveHandler") Then Console.WriteLine()
                    Dim VLeft As IdentifierNameSyntax() = {}
                    ' For Me.Text = ..., the Me keyword is not an identifier, so VLeft holds only
                    ' Text and the target is the form. For Me.Button1.Text, VLeft is Button1, Text
                    ' in pre-order.
                    If col.Left.IsKind(SyntaxKind.IdentifierName) Then
                        VLeft = {col.Left}
                    Else
                        VLeft = col.Left.DescendantNodes().OfType(Of IdentifierNameSyntax).ToArray
                    End If
                    If VLeft.Count > 0 Then

                        Dim VSymbolInfo = vSemanticModel.GetSymbolInfo(VLeft.First)
                        If IsNothing(VSymbolInfo) Then
                            Continue For
                        End If

                        Dim VSymbol = VSymbolInfo.Symbol

                        If IsNothing(VSymbol) Then
                            Continue For
                        End If

                        ' Only a property symbol on the first identifier sets the names. For an
                        ' assignment through a property, the first identifier is the control and
                        ' the rest, joined by dots, is the property path.
                        If VSymbol.Kind = SymbolKind.Property Then
                            If VLeft.Count = 1 Then
                                CtName = "System.Windows.Forms.Form"
                                PropName = VLeft.First.Identifier.ValueText

                            Else

                                VResxName = String.Empty

                                CtName = VLeft.First.Identifier.ValueText
                                PropName = String.Empty

                                For Each lcol In VLeft.Skip(1)
                                    PropName = PropName & lcol.Identifier.ValueText & "."
                                Next
                                If PropName.EndsWith(".") Then
                                    PropName = PropName.Substring(0, PropName.Length - 1)
                                End If
                            End If
                        End If

                        ' Compares the control name with the field name key. The form entry
                        ' matches through the literal type name set above.
                        If CtName <> item.Key Then
                            Continue For
                        End If

                        ' Assignments before the layout call are ignored. Each later match moves
                        ' the point to its full-span end, so the last match wins. For example,
                        ' matches ending at 900 and 1040 give 1040.
                        If col.SpanStart > VMeSuspendLayoutStartPoint Then
                            If col.SpanStart > StartVInsertStart Then
                                StartVInsertStart = col.FullSpan.End
                                HasInit = True
                            End If
                        End If

                    End If
                Next

                If Not HasInit Then
                    Continue For
                End If

                ' The form gets a scaling line and every other key gets ApplyResources with its
                ' own field name. Both strings start and end with a line break.
                If item.Key = "System.Windows.Forms.Form" Then
                    IscludeCode = BaseCommon.GetFileCodeScan_NewRowStr() & Space(8) & "Me.AutoScaleDimensions = New System.Drawing.SizeF(144, 144)" & BaseCommon.GetFileCodeScan_NewRowStr()
                Else
                    IscludeCode = BaseCommon.GetFileCodeScan_NewRowStr() & Space(8) & "resources.ApplyResources(Me." & item.Key & ", " & """" & item.Key & """" & ")" & BaseCommon.GetFileCodeScan_NewRowStr()
                End If
                VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Add, StartVInsertStart,
                                            IscludeCode))
            Catch ex As Exception
                Call "InitailAllControlInsertPoint错误".WriteLog(ex, NetConfig.ShowLogType.ErrorLogType)
            End Try
        Next
    End Sub


    ''' <summary>
    ''' Syntactic version of InitailAllControlInsertPoint. Only direct statements of the block are
    ''' read, and GetControlProeprtyName resolves the names instead of the semantic model. The
    ''' output lines are the same.
    ''' </summary>
    Public Sub InitailAllControlInsertPoint1()
        If IsNothing(VInitializeComponentMethodBlock) Then Return
        Dim VResxName = String.Empty
        Dim CtName = String.Empty
        Dim PropName = String.Empty
        Dim StartVInsertStart = VMeSuspendLayoutStartPoint
        Dim HasInit = False
        Dim tIsMedControl = False
        Dim IscludeCode = String.Empty


        For Each item In VFieldType
            Try
                StartVInsertStart = 0
                HasInit = False

                ' Unlike the semantic version, statements nested inside other blocks are not
                ' reached.
                For Each col In VInitializeComponentMethodBlock.ChildNodes

                    If col.ToFullString.Contains("AddHandler") OrElse col.ToFullString.Contains("RemoveHandler") Then
                        Continue For
                    End If

                    VResxName = String.Empty
                    CtName = String.Empty
                    PropName = String.Empty
                    ' The outputs are reset before each call because GetControlProeprtyName leaves
                    ' outputs it does not set unchanged.
                    If Not GetControlProeprtyName(col, CtName, PropName, VResxName, tIsMedControl) Then Continue For

                    If CtName <> item.Key Then Continue For
                    ' Same rule as the semantic version: the last matching statement after
                    ' Me.SuspendLayout() sets the insert point.
                    If col.SpanStart > VMeSuspendLayoutStartPoint Then
                        If col.SpanStart > StartVInsertStart Then
                            StartVInsertStart = col.FullSpan.End
                            HasInit = True
                        End If
                    End If

                Next

                If Not HasInit Then
                    Continue For
                End If

                If item.Key = "System.Windows.Forms.Form" Then
                    IscludeCode = BaseCommon.GetFileCodeScan_NewRowStr() & Space(8) & "Me.AutoScaleDimensions = New System.Drawing.SizeF(144, 144)" & BaseCommon.GetFileCodeScan_NewRowStr()
                Else
                    IscludeCode = BaseCommon.GetFileCodeScan_NewRowStr() & Space(8) & "resources.ApplyResources(Me." & item.Key & ", " & """" & item.Key & """" & ")" & BaseCommon.GetFileCodeScan_NewRowStr()
                End If
                VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Add, StartVInsertStart,
                                            IscludeCode))
            Catch ex As Exception
                Call "InitailAllControlInsertPoint错误".WriteLog(ex, NetConfig.ShowLogType.ErrorLogType)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Extracts matching strings from the direct statements of InitializeComponent into
    ''' VResxPropertyList and queues edits that replace them with resource lookups. Call it only
    ''' after the visit, because it reads VFieldType and uses the field names through
    ''' GetControlProeprtyName.
    ''' </summary>
    Sub InitialAllValue()
        If IsNothing(VInitializeComponentMethodBlock) Then Return


        Try
            Call ("校验文件：""清理前""" & VInitializeComponentMethodBlock.GetReference.SyntaxTree.FilePath).WriteLog(NetConfig.ShowLogType.InfoLogType)
        Catch ex As Exception

        End Try


        Try
            For Each item In VFieldType
                Call ("键值" & item.Key & ": " & item.Value).WriteLog(NetConfig.ShowLogType.InfoLogType)
            Next
        Catch ex As Exception

        End Try


        ' Each statement has its own Try, so one failure skips only that statement.
        For Each col In VInitializeComponentMethodBlock.ChildNodes
            Try
                Dim CtName = String.Empty
                Dim PropertyName = String.Empty

                Dim VResxName = String.Empty
                Dim tIsMedControl = False
                If Not GetControlProeprtyName(col, CtName, PropertyName, VResxName, tIsMedControl) Then Continue For
                '----------处理属性-------------
                Call ("遍历分析" & CtName & ": " & PropertyName & ": " & VResxName).WriteLog(NetConfig.ShowLogType.InfoLogType)

                ' Property names in Common.AssPrStr are left alone. The compare ignores case.
                If Common.AssPrStr.Any(Function(x) x.ToString.ToLower = PropertyName.ToLower) Then
                    Continue For
                End If

                Select Case col.RawKind
                    Case SyntaxKind.SimpleAssignmentStatement

                        ' A simple assignment must have exactly a target and a value.
                        If col.ChildNodes.Count <> 2 Then
                            Continue For
                        End If

                        Dim TStr = String.Empty
                        ' A literal value is used directly. A concatenation is used only when
                        ' ConcatenateExpressionVB can reduce it to one string. Any other value,
                        ' such as a variable or a call, is skipped.
                        If col.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.StringLiteralExpression)).Count > 0 Then
                            TStr = col.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.StringLiteralExpression)).First.GetFirstToken.ValueText
                        ElseIf col.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.ConcatenateExpression)).Count > 0 Then


                            If ConcatenateExpressionVB.GetConcatenateExpressionValue(col.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.ConcatenateExpression)).First, TStr) Then


                                Call ("通过拼接获取到字符串：" & TStr).WriteLog(NetConfig.ShowLogType.InfoLogType)
                            Else
                                Continue For
                            End If
                        Else
                            Continue For
                        End If
                        ' Strings that do not match VRegex are left in the code.
                        If Not Common.RegexVerify(TStr, VRegex) Then
                            Continue For
                        End If

                        ' The resource entry is added before any edit is queued. If the key
                        ' already exists, Add throws and the statement stays as written.
                        VResxPropertyList.Add(VResxName, TStr)

                        ' A non-Me key with at most two segments, such as Button1.Text or
                        ' ResXIdText, is only removed. The control gets its value back through the
                        ' ApplyResources line from the insert-point methods. Longer paths and
                        ' non-Me controls are removed and replaced with a lookup.
                        If (Not tIsMedControl) And (VResxName.Split(New String() {"."}, StringSplitOptions.RemoveEmptyEntries).Count <= 2) Then

                            VOpertion.Add(New FileTextEidt.ContentItem(
                                                       FileTextEidt.ModeEnum.Remove,
                                                       col.GetLocation.SourceSpan.Start,
                                                       col.GetLocation.SourceSpan.Length,
                                                       String.Empty))
                        Else
                            VOpertion.Add(New FileTextEidt.ContentItem(
                                                       FileTextEidt.ModeEnum.Remove,
                                                       col.GetLocation.SourceSpan.Start,
                                                       col.GetLocation.SourceSpan.Length,
                                                       String.Empty))
                            ' For example, Button1.FlatAppearance.X gives Button1.FlatAppearance.X
                            ' = resources.GetString("Button1.FlatAppearance.X").
                            Dim ReplaceStr = $"{VResxName} = resources.GetString(""{VResxName}"")" & BaseCommon.GetFileCodeScan_NewRowStr()
                            If tIsMedControl Then
                                ' ApplyResources takes the object and its name, e.g. Button1 and
                                ' "Button1", and then sets its Text from the resource "Button1.Text".
                                Dim VObjectName = VResxName.Substring(0, VResxName.LastIndexOf("."c))
                                ReplaceStr = $"resources.ApplyResources({VObjectName}, ""{VObjectName}"")" & BaseCommon.GetFileCodeScan_NewRowStr()
                            End If
                            ' The new text is added at the start of the removed span, so it takes
                            ' the removed statement's place.
                            VOpertion.Add(New FileTextEidt.ContentItem(
                                                       FileTextEidt.ModeEnum.Add,
                                                       col.GetLocation.SourceSpan.Start,
                                                       ReplaceStr))

                        End If


                        Call ("处理常规属性：" & VResxName & ": " & TStr).WriteLog(NetConfig.ShowLogType.InfoLogType)

                    Case SyntaxKind.ExpressionStatement

                        ' Call statements are handled only for controls with a known type.
                        If Not VFieldType.ContainsKey(CtName) Then Continue For

                        If (VFieldType(CtName) = "System.Windows.Forms.ComboBox") And (PropertyName = "Items.AddRange") Then

                            Dim VEStr = col.ToFullString
                            ' Both values are read through fixed child-index paths into the
                            ' invocation. A statement with any other shape throws here, and the
                            ' per-statement Try logs it.
                            Dim VEStr1 = col.ChildNodes()(0).ChildNodes()(1).ChildNodes()(0).ChildNodes()(0).ChildNodes()(1).GetFirstToken.ValueText
                            Dim VEStr2 = col.ChildNodes.First.ChildNodes()(1).ChildNodes()(1).ChildNodes()(0).GetFirstToken.ValueText

                            If Not Common.RegexVerify(VEStr2, VRegex) Then
                                Continue For
                            End If
                            ' The resource key is VEStr1 followed by .Items. It matches the entry
                            ' added to VResxPropertyList below.
                            VEStr = String.Format("{0}.InitializeProperty(""{1}"",resources.GetString(""{1}.Items""));", CtName, VEStr1) & BaseCommon.GetFileCodeScan_NewRowStr()

                            VOpertion.Add(New FileTextEidt.ContentItem(
                                                       FileTextEidt.ModeEnum.Remove,
                                                       col.GetLocation.SourceSpan.Start,
                                                       col.GetLocation.SourceSpan.Length,
                                                       String.Empty))
                            VOpertion.Add(New FileTextEidt.ContentItem(
                                                       FileTextEidt.ModeEnum.Add,
                                                       col.GetLocation.SourceSpan.Start,
                                                       VEStr))


                            VResxPropertyList.Add(VEStr1 & ".Items", VEStr2)

                            Call ("处理TEXTCOMBLET：" & VEStr1 & ": " & VEStr2).WriteLog(NetConfig.ShowLogType.InfoLogType)
                        ElseIf ((VFieldType(CtName) = "System.Windows.Forms.DataGridView") And (PropertyName = "Columns.AddRange")) OrElse ((VFieldType(CtName) = "System.Windows.Forms.ListView.ColumnHeaderCollection") And (PropertyName = "Columns.AddRange")) OrElse ((VFieldType(CtName) = "System.Windows.Forms.DataGridView.DataGridViewColumnCollection") And (PropertyName = "Columns.AddRange")) Then

                            '获取字符串文本
                            Dim VGetStringLiteral As New VisualGetStringLiteral
                            ' Calling the visit directly walks only this statement, so VList holds
                            ' just the literals inside this AddRange call.
                            VGetStringLiteral.VisitExpressionStatement(col)
                            ' A statement with no literal, such as the designer's list of column
                            ' fields, has no text to localize and stays as written.
                            If VGetStringLiteral.VList.Count = 0 Then Continue For

                            Dim ReplaceStr As String = String.Empty
                            Dim ResxKey = String.Empty
                            Dim ResxName = String.Empty
                            Dim FSno As Integer = 0

                            ' Each literal becomes one GetString call in a comma-separated list.
                            ' The trailing comma is cut after the loop.
                            For Each VColSl In VGetStringLiteral.VList
                                ResxName = VColSl.GetFirstToken.ValueText
                                ' Keys are numbered from the second literal on, e.g. DataGridView1
                                ' with three literals gives Columns, Columns1 and Columns2, each
                                ' followed by ".Text".
                                ResxKey = $"{CtName}.Columns{IIf(FSno = 0, String.Empty, FSno.ToString)}.Text"
                                FSno = FSno + 1
                                ReplaceStr = ReplaceStr & String.Format("resources.GetString(""" & ResxKey & """)", New Object() {}) & ","

                                VResxPropertyList.Add(ResxKey, ResxName)
                            Next
                            If ReplaceStr.EndsWith(",") Then
                                ReplaceStr = ReplaceStr.Substring(0, ReplaceStr.Length - 1)
                            End If
                            ' The rebuilt statement passes the lookups as a DataGridViewColumn
                            ' array. This holds even for the ListView type matched above.
                            ReplaceStr = "Me." & CtName & ".Columns.AddRange(New System.Windows.Forms.DataGridViewColumn()" & " {" & ReplaceStr & "})"

                            ' As in the other cases, the original statement is removed and the
                            ' rebuilt text is added at its start offset.
                            VOpertion.Add(New FileTextEidt.ContentItem(
                                                       FileTextEidt.ModeEnum.Remove,
                                                       col.GetLocation.SourceSpan.Start,
                                                       col.GetLocation.SourceSpan.Length,
                                                       String.Empty))
                            VOpertion.Add(New FileTextEidt.ContentItem(
                                                       FileTextEidt.ModeEnum.Add,
                                                       col.GetLocation.SourceSpan.Start,
                                                       ReplaceStr))

                            Call ("处理COLUMN完成：" & ReplaceStr).WriteLog(NetConfig.ShowLogType.InfoLogType)

                        End If


                End Select

            Catch ex As Exception
                ' A failure, such as a duplicate resource key, is only logged, and the loop moves
                ' on to the next statement.
                Call "处理分析节点错误".WriteLog(ex, NetConfig.ShowLogType.InfoLogType)
            End Try

        Next
    End Sub
End Class
End Namespace

' Scans a C# Windows Forms designer file with Roslyn and turns its InitializeComponent code into
' resource entries plus a queue of text edits. Visiting the tree fills the shared state first: the
' namespace, the class name, each field's name and type, the InitializeComponent body, and the
' offset just past the statement matching Common.MeField. That visit may also queue an insertion
' of a this.Name assignment. InitialAllValue and InitailAllControlInsertPoint read that state, and
' both exit at once when no InitializeComponent body was found. Edits go into the caller's
' VOpertion list as Add or Remove items at character offsets of the original text, and captured
' strings go into the caller's VResxPropertyList.
Imports Microsoft
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.CSharp
Imports Microsoft.CodeAnalysis.CSharp.Syntax
Imports NetConfig

Namespace WinLocal
''' <summary>
''' Used as a walker: every override records state and then returns the base visit, so no override
''' alters the returned tree.
''' </summary>
Public Class WindowsVisitCharp : Inherits CSharpSyntaxRewriter
    Public VNameSpace As String = String.Empty
    ''' <summary>
    ''' Set on each class visit, so with nested classes the class visited last wins, for both the
    ''' name and the node.
    ''' </summary>
    Public ClassName As String = String.Empty
    Public VClassNameSyntaxNode As SyntaxNode = Nothing
    ''' <summary>
    ''' These three are set together when a method named Common.InitializeFuncName is visited; the
    ''' block is what both later passes walk.
    ''' </summary>
    Public VIsExistsInitializeComponent As Boolean = False
    Public VInitializeComponentMethodBlock As SyntaxNode = Nothing
    Public VInitializeComponentMethodStatement As SyntaxNode = Nothing
    ''' <summary>
    ''' Supplied by the constructor; the nodes passed to GetSymbolInfo, GetDeclaredSymbol and
    ''' GetTypeInfo come from the tree this model was built for.
    ''' </summary>
    Private vSemanticModel As SemanticModel = Nothing

    ''' <summary>
    ''' Collects every string literal expression under the visited node into VList, in document
    ''' order; InitialAllValue uses it to gather the texts of a list-filling call.
    ''' </summary>
    Public Class VisualGetStringLiteral : Inherits CSharpSyntaxRewriter
        Public VList As New List(Of SyntaxNode)
        Public Overrides Function VisitLiteralExpression(node As LiteralExpressionSyntax) As SyntaxNode
            If node.IsKind(Microsoft.CodeAnalysis.CSharp.SyntaxKind.StringLiteralExpression) Then
                VList.Add(node)
            End If
            Return MyBase.VisitLiteralExpression(node)
        End Function

        Public Sub New()
            MyBase.New
        End Sub
    End Class
    ''' <summary>
    ''' Offset just past the full span of the statement matched in VisitMethodDeclaration; it stays
    ''' 0 until a match is found, and assignments must start after it to count as insertion anchors.
    ''' </summary>
    Public VMeSuspendLayoutStartPoint As Integer = 0
    ''' <summary>
    ''' Maps each declaration node to the name of its first declared variable; for a declaration
    ''' such as Label a, b; only a lands here (b is logged as a repeat), while VFieldType gets both.
    ''' IsFieldExists searches these names.
    ''' </summary>
    Public VFieldDeclaration As New Dictionary(Of SyntaxNode, String)
    ''' <summary>
    ''' Field name to display type from the semantic model, seeded by the constructor with the
    ''' MessageTexts._674() key and an empty type.
    ''' </summary>
    Public VFieldType As New Dictionary(Of String, String)
    Public VFieldControlStartFirstPoint As New Dictionary(Of String, Integer)
    ''' <summary>
    ''' Shared with the caller through the constructor: resource key to string value, and below, the
    ''' queued text edits.
    ''' </summary>
    Public VResxPropertyList As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Default pattern: a leading N, one or more characters in the U+4E00 to U+9FA5 range, then N;
    ''' only the start is anchored. The constructor replaces it with the caller's pattern.
    ''' </summary>
    Public VRegex As String = "^N(?<Me>[\u4e00-\u9fa5]+)N"
    Public VOpertion As List(Of FileTextEidt.ContentItem) = Nothing
    ''' <summary>
    ''' For each VFieldType entry, finds the end of the last assignment owned by that entry that
    ''' begins after VMeSuspendLayoutStartPoint, and queues one insertion there.
    ''' </summary>
    Public Sub InitailAllControlInsertPoint()

        If IsNothing(VInitializeComponentMethodBlock) Then
            Exit Sub
        End If

        Dim VParentType As String = String.Empty
        Dim VParentName As String = String.Empty
        Dim VChildName As String = String.Empty

        Dim VTempEndPoint As Integer = VMeSuspendLayoutStartPoint
        Dim IsExistsEndPoint As Boolean = False
        Dim InitialText As Boolean = False
        Dim InitialTextV As String = String.Empty

        For Each VFieldTypeV In VFieldType

            Try
                ' Reset for each field, so every field's anchor is searched independently;
                ' IsExistsEndPoint records whether any anchor was found.
                VTempEndPoint = 0
                IsExistsEndPoint = False
                VChildName = String.Empty

                ' DescendantNodes also yields assignments nested inside other expressions, in
                ' document order.
                For Each VAssignmentExpressionSyntax In VInitializeComponentMethodBlock.DescendantNodes.OfType(Of AssignmentExpressionSyntax)

                    If VAssignmentExpressionSyntax.ToFullString.Contains("this.showButton") Then
                        Console.WriteLine()
                    End If

                    Dim Identifiers() As IdentifierNameSyntax = {}
                    ' A bare name on the left is its own identifier; otherwise every identifier
                    ' under the left side is taken in order, so this.label1.Text gives label1 then
                    ' Text, because the this keyword is not an IdentifierName.
                    If VAssignmentExpressionSyntax.Left.IsKind(Microsoft.CodeAnalysis.CSharp.SyntaxKind.IdentifierName) Then
                        Identifiers = {CType(VAssignmentExpressionSyntax.Left, IdentifierNameSyntax)}

                    Else
                        Identifiers = VAssignmentExpressionSyntax.Left.DescendantNodes.OfType(Of IdentifierNameSyntax).ToArray

                    End If

                    If Not Identifiers.Count > 0 Then
                        Continue For
                    End If

                    ' Binding the first identifier decides the owner of the assignment.
                    Dim VSymbolInfo As SymbolInfo = vSemanticModel.GetSymbolInfo(Identifiers.First)

                    If IsNothing(VSymbolInfo) Then
                        Continue For
                    End If

                    Dim VSymbol As ISymbol = VSymbolInfo.Symbol

                    If IsNothing(VSymbol) Then
                        Continue For
                    End If

                    ' A property makes the owner the MessageTexts._674() key seeded by the
                    ' constructor. A field makes the owner the field name and joins the remaining
                    ' identifiers with Common.VClassSplitStr, dropping the trailing separator,
                    ' e.g. label1, Font, Size gives owner label1 and child Font and Size joined.
                    ' Any other symbol kind leaves the owner empty.
                    VParentName = String.Empty
                    If VSymbol.Kind = SymbolKind.Property Then
                        VParentName = MessageTexts._674()
                        VChildName = Identifiers.First.Identifier.ValueText
                    ElseIf VSymbol.Kind = SymbolKind.Field Then
                        VParentType = String.Empty
                        VParentName = Identifiers.First.Identifier.ValueText
                        VChildName = String.Empty

                        For Each Add In Identifiers.Skip(1)
                            VChildName &= Add.Identifier.ValueText & Common.VClassSplitStr
                        Next
                        If VChildName.EndsWith(Common.VClassSplitStr) Then
                            VChildName = VChildName.Substring(0, VChildName.Length - 1)
                        End If
                    End If

                    ' Only assignments whose owner equals the current VFieldType key are
                    ' considered.
                    If Not VParentName = VFieldTypeV.Key Then
                        Continue For
                    End If

                    ' Parent is the enclosing statement, and FullSpan.End includes its trailing
                    ' trivia. Example: the matched statement ends at 400 and label1 statements
                    ' span 820 to 900 and 905 to 960. The first moves the anchor to 900, then 905
                    ' > 900 moves it to 960, so the insertion lands after the last label1
                    ' statement.
                    If VAssignmentExpressionSyntax.SpanStart > VMeSuspendLayoutStartPoint AndAlso VAssignmentExpressionSyntax.Parent.SpanStart > VTempEndPoint Then
                        VTempEndPoint = VAssignmentExpressionSyntax.Parent.FullSpan.End
                        IsExistsEndPoint = True
                    End If
                Next


                ' A field with no assignment after that point gets no insertion.
                If Not IsExistsEndPoint Then
                    Continue For
                End If

                ' The seeded key gets the fixed text MessageTexts._711(). Any other field gets
                ' MessageTexts._712(), its name, a dot, its name again and MessageTexts._714().
                ' Either text is wrapped in line breaks and indented 12 spaces.
                If VFieldTypeV.Key = MessageTexts._674() Then
                    InitialTextV = BaseCommon.GetFileCodeScan_NewRowStr & Space(12) & MessageTexts._711() & BaseCommon.GetFileCodeScan_NewRowStr()
                Else
                    InitialTextV = BaseCommon.GetFileCodeScan_NewRowStr & Space(12) & MessageTexts._712() & VFieldTypeV.Key & "." & VFieldTypeV.Key & MessageTexts._714() & BaseCommon.GetFileCodeScan_NewRowStr()
                End If
                ' Failures are logged per field, so one failing field does not stop the others.
                VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Add, VTempEndPoint, InitialTextV))

            Catch ex As Exception
                WriteLog("InitailAllControlInsertPoint", ex)
            End Try

        Next

    End Sub

    Public Overrides Function VisitClassDeclaration(node As ClassDeclarationSyntax) As SyntaxNode
        ' Set before the base visit descends, so InitializeComponent and the other members visited
        ' next see this class's name.
        ClassName = node.ChildTokens.Where(Function(x) x.IsKind(Microsoft.CodeAnalysis.CSharp.SyntaxKind.IdentifierToken)).First.ValueText
        VClassNameSyntaxNode = node
        Return MyBase.VisitClassDeclaration(node)
    End Function

    ''' <summary>
    ''' Linear search over the names collected in VFieldDeclaration. No return type is declared, so
    ''' the Boolean comes back as Object.
    ''' </summary>
    Public Function IsFieldExists(Name As String)
        For Each VFieldDeclarationV In VFieldDeclaration
            If VFieldDeclarationV.Value = Name Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Overrides Function VisitNamespaceDeclaration(node As NamespaceDeclarationSyntax) As SyntaxNode
        ' Only the first namespace with a non-blank name is kept; three MessageTexts strings are
        ' removed from its text and the result is trimmed.
        If String.IsNullOrWhiteSpace(VNameSpace) Then
            VNameSpace = node.Name.ToFullString
            If Not String.IsNullOrWhiteSpace(VNameSpace) Then
                VNameSpace = VNameSpace.Replace(MessageTexts._32(), String.Empty).Replace(MessageTexts._105(), String.Empty).Replace(MessageTexts._106(), String.Empty).Trim
            End If
        End If
        Return MyBase.VisitNamespaceDeclaration(node)
    End Function

    ''' <summary>
    ''' Walks a member-access chain from the right. Each level prepends its IdentifierName children
    ''' plus Common.VClassSplitStr to PropertyName and recurses into a nested member access, and the
    ''' level whose left side is this sets ControlName. Example: this.a.B.C gives PropertyName B,
    ''' separator, C, separator and ControlName a. A chain not rooted at this leaves ControlName
    ''' unchanged.
    ''' </summary>
    Public Sub GetPropertyName(ByRef VSimpleMemberEx As MemberAccessExpressionSyntax, ByRef ControlName As String, ByRef PropertyName As String)
        Try
            If VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.ThisExpression)).Count > 0 Then
                ControlName = VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.IdentifierName)).First.GetFirstToken.ValueText
            Else

                For Each ic In VSimpleMemberEx.ChildNodes.Reverse
                    If ic.IsKind(SyntaxKind.IdentifierName) Then
                        Dim pr As String = ic.GetFirstToken.ValueText
                        PropertyName = pr & Common.VClassSplitStr & PropertyName
                    End If
                Next

                If VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).Count > 0 Then
                    Dim dsds As MemberAccessExpressionSyntax = VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).First
                    GetPropertyName(dsds, ControlName, PropertyName)
                End If

            End If
        Catch ex As Exception
            WriteLog("GetPropertyName", ex)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Splits one InitializeComponent expression into control name, property path and resource key
    ''' through the ByRef arguments. Returns False when there is no member access to read, when a
    ''' chain not rooted at this has fewer than two parts, or when a named control is not a recorded
    ''' field.
    ''' </summary>
    Public Function GetControlProeprtyName(ByRef ic As SyntaxNode,
                                           ByRef VControlName As String,
                                           ByRef VPropertynName As String,
                                           ByRef VResxName As String,
                                           ByRef VIsMedControl As Boolean) As Boolean
        If ic.ChildNodes.Count <= 0 Then
            Return False
        End If

        Try
            If (Not ic.IsKind(SyntaxKind.SimpleAssignmentExpression)) _
                And (Not ic.IsKind(SyntaxKind.ExpressionStatement)) _
                And (Not ic.IsKind(SyntaxKind.InvocationExpression)) Then
                Return False
            End If

            Dim child = ic

            ' An assignment has the member access as a direct child; an expression statement
            ' wrapping a call is first narrowed to the call, whose callee is that member access.
            If child.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).Count > 0 Then

            Else
                If child.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).Count > 0 Then
                    child = child.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).First
                Else
                    Console.WriteLine()
                    Return False
                End If
            End If


            Dim VSimpleMemberEx = child.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).First

            ' For the this.X form, X is the property and the key is MessageTexts._716() followed
            ' by X. When X is not a recorded field the control becomes the seeded
            ' MessageTexts._674() key; otherwise it keeps the value passed in.
            If VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.ThisExpression)).Count > 0 Then
                VPropertynName = VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.IdentifierName)).First.GetFirstToken.ValueText
                VResxName = MessageTexts._716() & VPropertynName
                If Not IsFieldExists(VPropertynName) Then
                    VControlName = MessageTexts._674()
                End If


            Else
                GetPropertyName(VSimpleMemberEx, VControlName, VPropertynName)
                ' GetPropertyName leaves a trailing separator on the path, which is cut off here.
                If VPropertynName.EndsWith(VClassSplitStr) Then
                    VPropertynName = VPropertynName.Substring(0, VPropertynName.Length - 1)
                End If
                ' No this at the root, e.g. a.B: a path of two or more parts becomes the key
                ' itself and VIsMedControl is set.
                If String.IsNullOrWhiteSpace(VControlName) Then
                    If VPropertynName.Split(VClassSplitStr).Count < 2 Then
                        Return False
                    Else
                        VResxName = VPropertynName
                        VIsMedControl = True
                        WriteLog("后期不考虑当前控件:" & VControlName & Common.FLGF_Str & VPropertynName)
                        Return True
                    End If
                Else
                    ' Otherwise the key is control, separator and path, e.g. label1 and Text give
                    ' label1, separator, Text.
                    VResxName = VControlName & VClassSplitStr & VPropertynName
                End If
                If Not IsFieldExists(VControlName) Then
                    Return False
                End If

            End If


        Catch ex As Exception
            WriteLog("GetControlProeprtyName", ex, ShowLogType.Box)
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Walks each direct statement of InitializeComponent. It keeps string assignments whose
    ''' literal matches VRegex and some list-filling calls, records their texts in VResxPropertyList
    ''' and queues edits that replace those statements. Each statement has its own Try, so a
    ''' failure, such as Dictionary.Add throwing on a duplicate key, is logged and the loop goes on.
    ''' </summary>
    Public Sub InitialAllValue()
        If IsNothing(VInitializeComponentMethodBlock) Then
            Exit Sub
        End If
        Try
            WriteLog("Open File Name:" & VInitializeComponentMethodBlock.GetReference.SyntaxTree.FilePath)
        Catch ex As Exception

        End Try
        Try
            For Each dits In VFieldType
                WriteLog("FieldController:" & dits.Key & Common.FLGF_Str & dits.Value)
            Next
        Catch ex As Exception

        End Try

        Dim VControlName As SyntaxNode = Nothing
        For Each Vs As SyntaxNode In VInitializeComponentMethodBlock.ChildNodes
            Try
                ' The statement's first child node is its expression, which GetControlProeprtyName
                ' classifies.
                VControlName = Vs.ChildNodes().First
                Dim ResxName As String = String.Empty
                Dim PropertyName As String = String.Empty
                Dim PropertyValue As String = String.Empty
                Dim IsMidClass As Boolean = False

                ' The named arguments cross over: PropertyName receives the control name and
                ' PropertyValue receives the property path.
                If Not GetControlProeprtyName(ic:=VControlName,
                                              VControlName:=PropertyName,
                                              VPropertynName:=PropertyValue,
                                              VResxName:=ResxName,
                                              VIsMedControl:=IsMidClass) Then
                    Continue For
                End If

                WriteLog("GetControlProeprtyName:" & PropertyName & Common.FLGF_Str & PropertyValue & Common.FLGF_Str & ResxName)

                ' Paths listed in Common.AssPrStr are skipped, compared without regard to case.
                If Common.AssPrStr.Any(Function(t) t.ToString.ToLower = PropertyValue.ToLower) Then
                    Continue For
                End If

                Select Case VControlName.RawKind
                    Case SyntaxKind.SimpleAssignmentExpression

                        ' Exactly two child nodes are expected: the left target and the right
                        ' value.
                        If VControlName.ChildNodes.Count = 2 Then

                        Else
                            Continue For
                        End If

                        ' Only a direct string literal child is read, and its unescaped value must
                        ' match VRegex, so other text stays in the code.
                        If VControlName.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.StringLiteralExpression)).Count > 0 Then
                            Dim VValue As String = VControlName.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.StringLiteralExpression)).First.GetFirstToken.ValueText
                            If Not Common.RegexVerify(VValue, VRegex) Then
                                Continue For
                            End If

                            Console.WriteLine(ResxName & Common.FLGF_Str & VValue)
                            VResxPropertyList.Add(ResxName, VValue)
                            ' GetLocation.SourceSpan excludes trivia. A key that is not a
                            ' VIsMedControl case and has at most two non-empty parts, e.g. label1,
                            ' separator, Text, is only removed. Otherwise the removal is followed
                            ' by an insertion at the same start: Common.VClassFormat filled with
                            ' the key, or Common.VClassMidFormat for the VIsMedControl case.
                            If Not IsMidClass And ResxName.Split(New String() {Common.VClassSplitStr}, StringSplitOptions.RemoveEmptyEntries).Count <= 2 Then
                                VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Remove,
                                                                  Vs.GetLocation.SourceSpan.Start,
                                                                  Vs.GetLocation.SourceSpan.Length,
                                                                  String.Empty))
                            Else
                                VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Remove,
                                                                  Vs.GetLocation.SourceSpan.Start,
                                                                  Vs.GetLocation.SourceSpan.Length,
                                                                  String.Empty))
                                Dim InsertValue = String.Format(Common.VClassFormat, ResxName, ResxName) & BaseCommon.GetFileCodeScan_NewRowStr()
                                If IsMidClass = True Then
                                    ' The object is the path without its last member, e.g. label1 for
                                    ' label1.Text, whose Text then comes from the resource "label1.Text".
                                    Dim VObjectName = ResxName.Substring(0, ResxName.LastIndexOf(Common.VClassSplitStr))
                                    InsertValue = String.Format(Common.VClassMidFormat, VObjectName, VObjectName) & BaseCommon.GetFileCodeScan_NewRowStr()
                                End If
                                VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Add,
                                                                  Vs.GetLocation.SourceSpan.Start,
                                                                  InsertValue))

                            End If

                            WriteLog("AddProperty:" & ResxName & Common.FLGF_Str & VValue)

                        End If
                    Case SyntaxKind.InvocationExpression
                        ' For a call, the last path part is the method name, so Columns,
                        ' separator, AddRange becomes Columns. The control must also have a
                        ' recorded type.
                        If PropertyValue.Contains(Common.VClassSplitStr) Then
                            PropertyValue = PropertyValue.Substring(0, PropertyValue.LastIndexOf(Common.VClassSplitStr))
                        End If
                        If Not VFieldType.ContainsKey(PropertyName) Then
                            Continue For
                        End If

                        If VFieldType.Item(PropertyName) = "System.Windows.Forms.DataGridView" And PropertyValue = "Columns" Then
                            Dim VReplaceText = VControlName.ToFullString

                            ' ResxName1 is the first token of the second child node of the first
                            ' argument's expression; a missing level gives Nothing from
                            ' ElementAtOrDefault.
                            Dim ResxName1 As String = VControlName.ChildNodes.ElementAtOrDefault(1).
                                                     ChildNodes.ElementAtOrDefault(0).
                                                     ChildNodes.ElementAtOrDefault(0).
                                                     ChildNodes.ElementAtOrDefault(1).
                                                     GetFirstToken.ValueText

                            ' ResxName2 is the first token of the second argument's expression;
                            ' the call is rewritten only when this matches VRegex.
                            Dim ResxName2 As String = VControlName.ChildNodes.ElementAtOrDefault(1).
                                                    ChildNodes.ElementAtOrDefault(1).
                                                    ChildNodes.ElementAtOrDefault(0).GetFirstToken.ValueText
                            If Not Common.RegexVerify(ResxName2, VRegex) Then
                                Continue For
                            End If

                            ' The whole call is replaced by Common.VClassType_DataGridView filled
                            ' with the control name and ResxName1, and ResxName2 is stored under
                            ' ResxName1 plus .Text.
                            VReplaceText = String.Format(Common.VClassType_DataGridView, PropertyName, ResxName1) & BaseCommon.GetFileCodeScan_NewRowStr()
                            VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Remove,
                                                              Vs.GetLocation.SourceSpan.Start,
                                                              Vs.GetLocation.SourceSpan.Length,
                                                              String.Empty))
                            VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Add,
                                                              Vs.GetLocation.SourceSpan.Start,
                                                              VReplaceText))

                            VResxPropertyList.Add(ResxName1 & ".Text", ResxName2)
                            WriteLog(MessageTexts._697() & ResxName1 & MessageTexts._698() & ResxName2)
                        ElseIf VFieldType.Item(PropertyName) = "System.Windows.Forms.RadioButton" And PropertyValue = "Text" Then

' RadioButton, ListBox and TabControl controls with a Text path share this block through the Web10
' label.
Web10:
                            Dim VisualGetString As New VisualGetStringLiteral
                            ' Gathers every string literal in the call in document order,
                            ' including literals nested inside other arguments.
                            VisualGetString.VisitInvocationExpression(VControlName)
                            Dim ReplaceText As String = String.Empty
                            Dim Format As String = String.Empty
                            Dim DunCount As Integer = 0
                            Dim VResxDunValue As String = String.Empty

                            For Each VLiteral In VisualGetString.VList
                                VResxDunValue = VLiteral.GetFirstToken.ValueText
                                ' Keys come from MessageTexts._701() with the control name and a
                                ' counter that is empty for the first literal, then 1, 2 and so
                                ' on; three literals on listBox1 use the suffixes empty, 1 and 2.
                                ' These literals are not checked against VRegex.
                                Format = String.Format(MessageTexts._701(), PropertyName, IIf(DunCount = 0, String.Empty, DunCount.ToString))
                                DunCount += 1
                                ReplaceText &= String.Format(MessageTexts._702() & Format & MessageTexts._100()) & vbCrLf

                                VResxPropertyList.Add(Format, VResxDunValue)
                            Next

                            ' The last line break is dropped so the closing brace follows the
                            ' final item directly.
                            If ReplaceText.EndsWith(vbCrLf) Then
                                ReplaceText = ReplaceText.Substring(0, ReplaceText.Length - vbCrLf.Length)
                            End If
                            ReplaceText = "this." & PropertyName & ".Items.AddRange(new object[] {" & vbCrLf & ReplaceText & "});"

                            ' The original statement is removed and the generated AddRange call is
                            ' inserted at its start.
                            VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Remove,
                                                              Vs.GetLocation.SourceSpan.Start,
                                                              Vs.GetLocation.SourceSpan.Length,
                                                              String.Empty))
                            VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Add,
                                                              Vs.GetLocation.SourceSpan.Start,
                                                              ReplaceText))
                            WriteLog("ReplaceText:" & ReplaceText)

                        ElseIf VFieldType.Item(PropertyName) = "System.Windows.Forms.ListBox" And PropertyValue = "Text" Then
                            GoTo Web10
                        ElseIf VFieldType.Item(PropertyName) = "System.Windows.Forms.TabControl" And PropertyValue = "Text" Then
                            GoTo Web10
                        End If

                End Select

            Catch ex As Exception
                WriteLog("ParentToChild", ex, ShowLogType.Box)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Keeps references to the caller's dictionary and list, so everything added during the visit
    ''' and the later passes is visible to the caller.
    ''' </summary>
    Public Sub New(ByRef vSemanticModel As SemanticModel, ByRef VResxPropertyList As Dictionary(Of String, String), ByRef VOpertion As List(Of FileTextEidt.ContentItem), VRegex As String)
        MyBase.New()
        Me.vSemanticModel = vSemanticModel
        Me.VResxPropertyList = VResxPropertyList
        Me.VOpertion = VOpertion
        Me.VRegex = VRegex
        ' Seeds the MessageTexts._674() key with an empty type. This gives members of the type
        ' itself an entry for InitailAllControlInsertPoint, and a later field with that name can
        ' still fill in its type.
        VFieldType.Add(MessageTexts._674(), String.Empty)
    End Sub

    ''' <summary>
    ''' Records each declared variable's name and display type, such as System.Windows.Forms.Label.
    ''' Declarators without an IFieldSymbol are skipped, and a failing one is logged without
    ''' stopping the rest.
    ''' </summary>
    Public Overrides Function VisitFieldDeclaration(node As FieldDeclarationSyntax) As SyntaxNode
        Try

            For Each vse In node.Declaration.Variables
                Try

                    Dim VFieldSymbol = TryCast(vSemanticModel.GetDeclaredSymbol(vse), IFieldSymbol)
                    If IsNothing(VFieldSymbol) Then
                        Continue For
                    End If
                    Dim FieldName = VFieldSymbol.Name
                    Dim VType = VFieldSymbol.Type.ToDisplayString
                    WriteLog("VisitFieldDeclaration " & FieldName & FLGF_Str & VType & FLGF_Str & node.ToFullString, ShowLogType.File)

                    If Not VFieldDeclaration.ContainsKey(node) Then
                        VFieldDeclaration.Add(node, FieldName)

                    Else
                        WriteLog("Field Add Repeat:" & FieldName & FLGF_Str & node.ToFullString, ShowLogType.File)
                    End If

                    ' An existing entry keeps its type unless that type is blank, so the first
                    ' non-blank type wins.
                    If VFieldType.ContainsKey(FieldName) Then
                        If String.IsNullOrWhiteSpace(VFieldType.Item(FieldName)) Then
                            VFieldType.Item(FieldName) = VType
                        End If

                    Else
                        VFieldType.Add(FieldName, VType)
                    End If

                Catch ex As Exception
                    MLog.WriteLog("Vse", ex)

                End Try

            Next
            Return MyBase.VisitFieldDeclaration(node)

        Catch ex As Exception
            WriteLog("_Error", ex, ShowLogType.File)
        End Try
        Return MyBase.VisitFieldDeclaration(node)

    End Function

    Public Overrides Function VisitMethodDeclaration(node As MethodDeclarationSyntax) As SyntaxNode
        Try
            Dim HasInitialize As Boolean = False
            ' Only a method whose own tokens include the identifier Common.InitializeFuncName is
            ' processed. Its body must be a block, or First throws and the outer catch logs it.
            For Each child In node.ChildTokens
                If child.ValueText = Common.InitializeFuncName Then
                    HasInitialize = True
                    Exit For
                End If
            Next

            If Not HasInitialize Then
                Return MyBase.VisitMethodDeclaration(node)
            End If

            VInitializeComponentMethodStatement = node
            VInitializeComponentMethodBlock = node.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.Block)).First
            VIsExistsInitializeComponent = True
            Dim IsSearchInitializeParent As Boolean = False
            ' Looks for a local named MessageTexts._675() whose declared type is
            ' System.Windows.Forms.Form.
            Dim FSozluok As IEnumerable(Of SyntaxNode) = VInitializeComponentMethodBlock.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.LocalDeclarationStatement))
            For Each FSozluokI In FSozluok
                Dim VConstructor = FSozluokI.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.VariableDeclaration))
                If VConstructor.Count > 0 Then
                    Try
                        Dim VName = VConstructor.First.ChildNodes.First
                        ' VName is the declared type syntax, so GetTypeInfo yields the local's
                        ' declared type.
                        Dim VType = vSemanticModel.GetTypeInfo(VName).Type.ToDisplayString
                        Dim VDeclarator = VConstructor.First.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.VariableDeclarator)).First
                        Dim VIdentifier As String = VDeclarator.ChildTokens.Where(Function(x) x.IsKind(SyntaxKind.IdentifierToken)).First.ValueText
                        If VIdentifier = MessageTexts._675() AndAlso VType = "System.Windows.Forms.Form" Then
                            IsSearchInitializeParent = True
                        End If

                    Catch ex As Exception
                        WriteLog(MultiLangDll.StringExtensions.Mu("_Initxiializ1164"), ex, ShowLogType.Box)
                    End Try

                End If
            Next


            ' When no such local exists, an assignment of this.Name to ClassName is queued just
            ' after the block's opening brace, on a new line indented 12 spaces.
            If Not IsSearchInitializeParent Then
                Dim InitParentNode = VInitializeComponentMethodBlock.ChildTokens.Where(Function(x) x.IsKind(SyntaxKind.OpenBraceToken)).First
                Dim InitialText As String = BaseCommon.GetFileCodeScan_NewRowStr() & Space(12) & String.Format("this.Name = ""{0}"";", ClassName)
                VOpertion.Add(New FileTextEidt.ContentItem(FileTextEidt.ModeEnum.Add, InitParentNode.GetLocation.SourceSpan.Start + InitParentNode.GetLocation.SourceSpan.Length, InitialText))
                WriteLog("InsertInitializeComponentAddName:" & (InitParentNode.GetLocation.SourceSpan.Start + InitParentNode.GetLocation.SourceSpan.Length).ToString)
            End If

            ' A top-level expression statement holding a call counts as the match when its text,
            ' after removing three MessageTexts strings and trimming, equals Common.MeField
            ' ignoring case. The end of its full span becomes VMeSuspendLayoutStartPoint, and a
            ' later match overwrites an earlier one.
            For Each ic In VInitializeComponentMethodBlock.ChildNodes
                If ic.IsKind(SyntaxKind.ExpressionStatement) Then
                    Dim This_ = ic.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression))
                    If This_.Count > 0 Then
                        Dim Field = This_.First.ToFullString.Replace(MessageTexts._105(), String.Empty).Replace(MessageTexts._106(), String.Empty).Replace(MessageTexts._32(), String.Empty).Trim
                        If Field.ToLower = Common.MeField.ToLower Then
                            VMeSuspendLayoutStartPoint = ic.FullSpan.Start + ic.FullSpan.Length
                            WriteLog("搜索至This.suspendLayout():" & VMeSuspendLayoutStartPoint.ToString)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            WriteLog("_error", ex)
        End Try
        Return MyBase.VisitMethodDeclaration(node)
    End Function

End Class
End Namespace

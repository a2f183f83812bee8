' Scans a Visual Basic WinForms designer class with Roslyn and queues text edits that move literal
' strings out of InitializeComponent into resource lookups. Each moved string is recorded in a
' shared key-to-text dictionary. Visiting the tree comes first: it records the class name, the
' InitializeComponent statement and block, the WithEvents fields with their types, and the offset
' after Me.SuspendLayout(), and it queues a resources declaration when none exists.
' InitialAllValue then rewrites string assignments, SetToolTip calls and Items.AddRange calls, and
' InitailAllControlInsertPoint inserts ApplyResources calls. Both of those return at once when no
' InitializeComponent was found, and every queued edit is an offset into the unmodified source,
' since no visit method replaces a node.
Imports GalmeRen.Common
Imports GalmeRen.StringExtensions
Imports AlvaFen
Imports FileTextEidt
Imports Microsoft.CodeAnalysis
Imports Microsoft.CodeAnalysis.VisualBasic
Imports Microsoft.CodeAnalysis.VisualBasic.Syntax
Imports MultiLangDll

Namespace WinLocal
''' <summary>
''' Used as a collecting walker: each override records state and then defers to the base visit, so
''' the tree itself is never altered and all output goes into VOpertion and VResxPropertyList.
''' </summary>
Public Class WindowsVisitVB
    Inherits VisualBasicSyntaxRewriter
    ''' <summary>
    ''' Resolves declared symbols for local variables and WithEvents fields; it must belong to the
    ''' same tree that is being visited.
    ''' </summary>
    Dim vSemanticModel As SemanticModel = Nothing
    Public ClassName As String = ""

    Public ResxName As String = ""
    Public VClassNameSyntaxNode As SyntaxNode = Nothing
    Public VIsExistsInitializeComponent As Boolean = False
    Public VInitializeComponentMethodBlock As SyntaxNode = Nothing
    Public VInitializeComponentMethodStatement As SyntaxNode = Nothing
    Public VMeSuspendLayoutStartPoint As Integer = 0
    ''' <summary>
    ''' Maps each WithEvents field declaration node to its field name; IsFieldExists searches the
    ''' values to decide whether a member name is a control.
    ''' </summary>
    Public VFieldDeclaration As New Dictionary(Of SyntaxNode, String)()
    ''' <summary>
    ''' Maps control name to type display string. The constructor seeds "Me" with an empty type so
    ''' the form itself gets an ApplyResources insertion point.
    ''' </summary>
    Public VFieldType As New Dictionary(Of String, String)()
    Public VFieldControlStartFirstPoint As New Dictionary(Of String, Integer)()
    Public VResxPropertyList As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Default filter matching a run of characters in the range U+4E01–U+9F9F; the constructor
    ''' always replaces it with the caller's pattern.
    ''' </summary>
    Public VRegex As String = "[\u4E01-\u9F9F]+"
    Public VOpertion As List(Of FileTextEidt.ContentItem) = Nothing
    ''' <summary>
    ''' The dictionary and list are reference types, so everything this visitor adds lands in the
    ''' caller's own collections. Passing False to the base means structured trivia is not descended
    ''' into.
    ''' </summary>
    Public Sub New(ByRef vSemanticModel As SemanticModel, ByRef VResxPropertyList As Dictionary(Of String, String), ByRef VOpertion As List(Of ContentItem), VRegex As String)
        MyBase.New(False)
        Me.vSemanticModel = vSemanticModel
        Me.VResxPropertyList = VResxPropertyList
        Me.VOpertion = VOpertion
        Me.VRegex = VRegex
        VFieldType.Add("Me", "")
    End Sub
    Public Overrides Function VisitClassStatement(node As ClassStatementSyntax) As SyntaxNode
        ' Takes the first identifier token of the class header, so for "Partial Class Form1"
        ' ClassName is "Form1" and ResxName is "Form1.resx"; ClassName also feeds the GetType in
        ' the inserted resources declaration.
        ClassName = node.ChildTokens().Where(Function(x) x.IsKind(SyntaxKind.IdentifierToken)).First().GetIdentifierText()
        ResxName = ClassName & ".resx"
        VClassNameSyntaxNode = node
        Return MyBase.VisitClassStatement(node)
    End Function
    ''' <summary>
    ''' Claims the method only when it is named InitializeComponent and, if the option requires it,
    ''' is marked DebuggerStepThrough. It then records the method's position and queues a resources
    ''' declaration when one is missing.
    ''' </summary>
    Public Overrides Function VisitMethodStatement(node As MethodStatementSyntax) As SyntaxNode
        Dim VExistsInitializeComponent As Boolean = False
        ' Any child token whose identifier text is InitializeComponent qualifies; the loop stops
        ' at the first match.
        For Each T In node.ChildTokens()
            Dim tx = T.GetIdentifierText
            If T.GetIdentifierText = "InitializeComponent" Then
                VExistsInitializeComponent = True
                Exit For
            End If
        Next
        If VExistsInitializeComponent = False Then
            Return MyBase.VisitMethodStatement(node)
        End If
        ' Only the first attribute of the first attribute list is examined. For a qualified name
        ' such as System.Diagnostics.DebuggerStepThrough, the IdentifierName child of the outer
        ' QualifiedName is the rightmost part.
        Dim Attribute As AttributeListSyntax = CType(node.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.AttributeList)).ToList().FirstOrDefault(), AttributeListSyntax)
        Dim VName As SyntaxNode = Nothing
        If Attribute IsNot Nothing Then
            Dim VAttributesStatement As SyntaxNode = Attribute.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.Attribute)).First()
            Dim vSyntaxNode = VAttributesStatement.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.QualifiedName)).FirstOrDefault()
            If vSyntaxNode Is Nothing Then vSyntaxNode = VAttributesStatement
            VName = vSyntaxNode.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.IdentifierName)).FirstOrDefault()
        End If
        ' With the option set, a method without a matching first attribute is left unclaimed, and
        ' the comparison ignores case.
        If vCurrentOpPara.FileCodeScan_WinLocal_VerifyDebugAttr Then
            If VName Is Nothing OrElse VName.GetFirstToken().GetIdentifierText().ToLower <> "DebuggerStepThrough".ToLower Then
                Return MyBase.VisitMethodStatement(node)
            End If
        End If
        VInitializeComponentMethodStatement = node
        ' The parent is the method block, whose direct child nodes are the statements later
        ' scanned by InitialAllValue and InitailAllControlInsertPoint.
        VInitializeComponentMethodBlock = node.Parent
        VIsExistsInitializeComponent = True
        Dim VExistsResources As Boolean = False
        ' Looks for an existing local named exactly "resources" with type
        ' System.ComponentModel.ComponentResourceManager, so that a second declaration is not
        ' inserted.
        Dim vSyntaxAssignmentStatement As IEnumerable(Of SyntaxNode) = VInitializeComponentMethodBlock.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.LocalDeclarationStatement))
        For Each item In vSyntaxAssignmentStatement
            Dim vDeclaration = item.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.VariableDeclarator))
            If vDeclaration.Count() > 0 Then
                ' Declarations whose symbol cannot be resolved or cast throw here and are skipped
                ' silently; they then count as "not resources".
                Try
                    Dim vIdentifierName As ModifiedIdentifierSyntax = CType(vDeclaration.First().ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.ModifiedIdentifier)).First(), ModifiedIdentifierSyntax)
                    Dim VTokenVal = vIdentifierName.ToFullString()
                    Dim vIDeclarationSymbol As ILocalSymbol = vSemanticModel.GetDeclaredSymbol(vIdentifierName)
                    Dim VIdentifierType = vIDeclarationSymbol.Type().ToDisplayString()
                    If vIdentifierName.GetFirstToken().ValueText = "resources" AndAlso VIdentifierType = "System.ComponentModel.ComponentResourceManager" Then
                        VExistsResources = True
                    End If
                Catch ex As Exception

                End Try
            End If
        Next
        If VExistsResources = False Then
            ' Inserted at the end of the method statement's full span, which includes its trailing
            ' line break, so the declaration becomes the first body line, indented by eight
            ' spaces.
            Dim VAddStr As String = Space(8) & $"Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType({ClassName}))" & GetFileCodeScan_NewRowStr()
            VOpertion.Add(New FileTextEidt.ContentItem(ModeEnum.Add, VInitializeComponentMethodStatement.FullSpan.Start + VInitializeComponentMethodStatement.FullSpan.Length, VAddStr))
            WriteLog("resourcesStartPoint:" & (VInitializeComponentMethodStatement.FullSpan.Start + VInitializeComponentMethodStatement.FullSpan.Length).ToString, ShowLogType.Log_Info)
        End If
        For Each item In node.Parent.ChildNodes()
            If item.IsKind(SyntaxKind.ExpressionStatement) = False Then Continue For
            Dim vElement = item.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression))
            If vElement.Count() <= 0 Then Continue For
            ' Line breaks are stripped and case is ignored, so "Me.SuspendLayout()" matches
            ' however it is laid out; if several match, the last one's end offset wins.
            Dim vElementStr = vElement.First().ToFullString().Replace(vbCr, "").Replace(vbLf, "").Replace(vbCrLf, "").Trim()
            If vElementStr.ToLower() = "Me.SuspendLayout()".ToLower() Then
                ' The end of the full span lies just past the statement's trailing line break.
                ' Statements starting beyond this offset are the ones that
                ' InitailAllControlInsertPoint can pick as insertion points.
                VMeSuspendLayoutStartPoint = item.FullSpan.Start + item.FullSpan.Length
                WriteLog("LayoutStartPoint:" & VMeSuspendLayoutStartPoint.ToString, ShowLogType.Log_Info)
            End If
        Next
        Return MyBase.VisitMethodStatement(node)
    End Function
    ''' <summary>
    ''' Records every WithEvents field as a control, with its resolved type, so later steps can
    ''' decide which members are controls and which rewrite applies to each.
    ''' </summary>
    Public Overrides Function VisitFieldDeclaration(node As FieldDeclarationSyntax) As SyntaxNode
        For Each T In node.ChildTokens()
            If T.IsKind(SyntaxKind.WithEventsKeyword) Then
                ' Only the first token of the first child node is used, so in "Friend WithEvents
                ' Button1, Button2 As Button" only Button1 is recorded.
                Dim VName As String = node.ChildNodes().First().GetFirstToken().GetIdentifierText()
                VFieldDeclaration.Add(node, VName)
                Dim VFullTypeName As String = ""
                Try
                    ' If resolution or the cast fails, the error is logged and the name is still
                    ' stored with an empty type, which then matches none of the type checks in
                    ' InitialAllValue.
                    Dim VSymbol As IPropertySymbol = vSemanticModel.GetDeclaredSymbol(node.ChildNodes().First().ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.ModifiedIdentifier)).First())
                    VFullTypeName = VSymbol.Type().ToDisplayString()
                    WriteLog("ControlInfo:" & VName & ":" & VFullTypeName, ShowLogType.Log_Info)
                Catch ex As Exception
                    WriteLog(Mu("获取类型失败!"), ex, ShowLogType.Log_Error)
                End Try
                ' Dictionary.Add throws on a name already present, and that exception is not
                ' caught in this method.
                VFieldType.Add(VName, VFullTypeName)
            End If
        Next
        Return MyBase.VisitFieldDeclaration(node)
    End Function
    ''' <summary>
    ''' Requires the visit to have run first. Each statement of InitializeComponent that resolves to
    ''' a control member is turned into removal and insertion edits, and its string is recorded
    ''' under its resource key.
    ''' </summary>
    Public Sub InitialAllValue()
        If IsNothing(VInitializeComponentMethodBlock) Then Return
        Try
            WriteLog("ScanPath:" & VInitializeComponentMethodBlock.GetReference().SyntaxTree.FilePath, ShowLogType.Log_Info)
        Catch ex As Exception

        End Try
        For Each item In VInitializeComponentMethodBlock.ChildNodes()
            Try
                Dim VResxPropertyRowValue As String = ""
                Dim VControlName As String = ""
                Dim VPropertynName As String = ""
                Dim VIsMedControl As Boolean = False
                ' Statements not shaped as a member assignment or member call on a known control
                ' return False and are left untouched.
                If GetControlProeprtyName(item, VControlName, VPropertynName, VResxPropertyRowValue, VIsMedControl) = False Then Continue For
                WriteLog("Value:" & VControlName & ":" & VPropertynName & ":" & VResxPropertyRowValue, ShowLogType.Log_Info)
                If vCurrentOpPara.FileCodeScan_WinLocal_NoHandlerNameProperty Then
                    If VPropertynName.ToLower = "Name".ToLower Then Continue For
                End If
                Select Case item.RawKind
                    Case SyntaxKind.SimpleAssignmentStatement
                        ' A simple assignment has exactly two child nodes, the target and the
                        ' value; the value must be a string literal or a concatenation that can be
                        ' reduced to a single string.
                        If item.ChildNodes().Count() = 2 Then
                            Dim vStartPropertyChildNodes = item.ChildNodes()
                            Dim vConcatenateExpression As String = ""
                            If vStartPropertyChildNodes.Where(Function(x) x.IsKind(SyntaxKind.StringLiteralExpression)).Count() > 0 Then
                                vConcatenateExpression = item.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.StringLiteralExpression)).First().GetFirstToken().ValueText()
                            ElseIf vStartPropertyChildNodes.Where(Function(x) x.IsKind(SyntaxKind.ConcatenateExpression)).Count() > 0 Then
                                Dim VStringLiteralExpression As String = vStartPropertyChildNodes.Where(Function(x) x.IsKind(SyntaxKind.ConcatenateExpression)).First().ToFullString()
                                Dim vAddExpressionList = item.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.ConcatenateExpression))
                                Dim vAddExpression As BinaryExpressionSyntax = vAddExpressionList.First()
                                If ConcatenateExpressionVB.GetConcatenateExpressionValue(vAddExpression, vConcatenateExpression) = False Then Continue For
                                WriteLog("ConcatenateExpression:" & vConcatenateExpression, ShowLogType.Log_Info)
                            Else
                                Continue For
                            End If
                            ' Unless the regex option disables it, strings not matching VRegex,
                            ' for example ones without characters in its range, are kept in code.
                            If vCurrentOpPara.FileCodeScan_WinLocal_NoRegex = False Then
                                If RegexVerify(vConcatenateExpression, VRegex) = False Then Continue For
                            End If
                            ' Add throws on a duplicate key; the catch below logs it, and since no
                            ' edit has been queued yet the statement stays as it was.
                            VResxPropertyList.Add(VResxPropertyRowValue, vConcatenateExpression)
                            ' Keys with at most two parts such as "button1.Text" or "$this.Text"
                            ' are just deleted, because the ApplyResources call inserted for that
                            ' control loads them. Longer keys, and members not rooted at Me, get
                            ' an explicit GetString assignment instead.
                            If VIsMedControl = False And VResxPropertyRowValue.Split({"."}, StringSplitOptions.RemoveEmptyEntries).Count <= 2 Then
                                VOpertion.Add(New ContentItem(ModeEnum.Remove, item.GetLocation.SourceSpan.Start, item.GetLocation.SourceSpan.Length, ""))
                            Else
                                VOpertion.Add(New ContentItem(ModeEnum.Remove, item.GetLocation.SourceSpan.Start, item.GetLocation.SourceSpan.Length, ""))
                                Dim Str As String = $"Me.{VResxPropertyRowValue}=resources.GetString(""{VResxPropertyRowValue}"")" & GetFileCodeScan_NewRowStr()
                                ' Members not rooted at Me keep their original path; for key
                                ' "column1.HeaderText" the line becomes
                                ' column1.HeaderText=resources.GetString("column1.HeaderText").
                                If VIsMedControl Then Str = $"{VResxPropertyRowValue}=resources.GetString(""{VResxPropertyRowValue}"")" & GetFileCodeScan_NewRowStr()
                                ' The insertion shares the removed statement's start offset, so
                                ' the replacement takes the statement's place.
                                VOpertion.Add(New ContentItem(ModeEnum.Add, item.GetLocation.SourceSpan.Start, Str))
                            End If
                            WriteLog("BaseValue:" & VResxPropertyRowValue & ":" & vConcatenateExpression, ShowLogType.Log_Info)
                        End If
                    Case SyntaxKind.ExpressionStatement
                        If VFieldType.ContainsKey(VControlName) = False Then Continue For
                        ' When the option is set, the short type name is accepted and control
                        ' jumps to the shared body under C1; otherwise only the full
                        ' System.Windows.Forms type name matches.
                        If VFieldType(VControlName) = "ToolTip" And VPropertynName = "SetToolTip" And vCurrentOpPara.FileCodeScan_WinLocal_NoUseTypeFuallVerify Then
                            WriteLog("NoFuallVerify:ToolTip:SetToolTip", ShowLogType.Log_Info)
                            GoTo C1
                        ElseIf VFieldType(VControlName) = "System.Windows.Forms.ToolTip" And VPropertynName = "SetToolTip" Then
C1:
                            Dim str As String = item.ToFullString()
                            ' Walks invocation → argument list → first argument → member access →
                            ' name, so for Me.ToolTip1.SetToolTip(Me.Button1, "…") this yields
                            ' "Button1".
                            Dim VPropertyName1 = item.ChildNodes()(0).ChildNodes()(1).ChildNodes()(0).ChildNodes()(0).ChildNodes()(1).GetFirstToken().ValueText()
                            ' Takes the first token of the second argument, so the tooltip text
                            ' must be a single literal; a concatenation would yield only its first
                            ' piece.
                            Dim vResxPropertyName = item.ChildNodes().First().ChildNodes()(1).ChildNodes()(1).ChildNodes()(0).GetFirstToken().ValueText()
                            If vCurrentOpPara.FileCodeScan_WinLocal_NoRegex = False Then
                                If RegexVerify(vResxPropertyName, VRegex) = False Then Continue For
                            End If
                            str = $"Me.{VControlName}.SetToolTip(Me.{VPropertyName1},resources.GetString(""{VPropertyName1}.ToolTip""))" & GetFileCodeScan_NewRowStr()
                            ' The key is the target control plus ".ToolTip", matching the
                            ' GetString call built just above.
                            VResxPropertyList.Add(VPropertyName1 & ".ToolTip", vResxPropertyName)
                            VOpertion.Add(New ContentItem(ModeEnum.Remove, item.GetLocation.SourceSpan.Start, item.GetLocation.SourceSpan.Length, ""))
                            VOpertion.Add(New ContentItem(ModeEnum.Add, item.GetLocation.SourceSpan.Start, str))
                            WriteLog("ToolTip:" & VPropertyName1 & ".ToolTip:" & vResxPropertyName, ShowLogType.Log_Info)
                        ElseIf VFieldType(VControlName) = "ComboBox" And VPropertynName = "Items.AddRange" And vCurrentOpPara.FileCodeScan_WinLocal_NoUseTypeFuallVerify Then
                            WriteLog("NoFuallVerify:ComboBox:Items.AddRange", ShowLogType.Log_Info)
                            GoTo C2
                        ElseIf VFieldType(VControlName) = "System.Windows.Forms.ComboBox" And VPropertynName = "Items.AddRange" Then
C2:
                            ' Calling VisitExpressionStatement directly collects every string
                            ' literal inside the AddRange call, in source order.
                            Dim VVisualGetStringLiteral As New VisualGetStringLiteral()
                            VVisualGetStringLiteral.VisitExpressionStatement(item)
                            Dim VStrLiteralList As String = ""
                            Dim VDisplayName = ""
                            Dim VPointNum As Integer = 0
                            Dim VMemberPropertyName As String = ""
                            For Each itemVStringLiteral As SyntaxNode In VVisualGetStringLiteral.VList
                                VMemberPropertyName = itemVStringLiteral.GetFirstToken().ValueText()
                                ' The first item gets no number suffix: three literals on
                                ' comboBox1 become keys comboBox1.items, comboBox1.items1 and
                                ' comboBox1.items2.
                                VDisplayName = $"{VControlName}.items{IIf(VPointNum = 0, "", VPointNum.ToString)}"
                                VPointNum = VPointNum + 1
                                VStrLiteralList = VStrLiteralList & String.Format("resources.GetString(""" & VDisplayName & """)") & ","
                                ' Item strings are recorded without the regex filter applied to
                                ' assignments and tooltips.
                                VResxPropertyList.Add(VDisplayName, VMemberPropertyName)
                            Next
                            If VStrLiteralList.EndsWith(",") = True Then VStrLiteralList = VStrLiteralList.Substring(0, VStrLiteralList.Length - 1)
                            ' The doubled braces are literal braces in the interpolated string,
                            ' producing New Object() {resources.GetString("…"), …}.
                            Dim Str As String = $"Me.{VControlName}.Items.AddRange(New Object() {{{VStrLiteralList}}})"
                            VOpertion.Add(New ContentItem(ModeEnum.Remove, item.GetLocation.SourceSpan.Start, item.GetLocation.SourceSpan.Length, ""))
                            VOpertion.Add(New ContentItem(ModeEnum.Add, item.GetLocation.SourceSpan.Start, Str))
                            WriteLog("List:" & Str, ShowLogType.Log_Info)
                        ElseIf VFieldType(VControlName) = "ListBox" And VPropertynName = "Items.AddRange" And vCurrentOpPara.FileCodeScan_WinLocal_NoUseTypeFuallVerify Then
                            WriteLog("NoFuallVerify:ListBox:Items.AddRange", ShowLogType.Log_Info)
                            GoTo C2
                        ElseIf VFieldType(VControlName) = "System.Windows.Forms.ListBox" And VPropertynName = "Items.AddRange" Then
                            GoTo C2
                        ElseIf VFieldType(VControlName) = "CheckedListBox" And VPropertynName = "Items.AddRange" And vCurrentOpPara.FileCodeScan_WinLocal_NoUseTypeFuallVerify Then
                            WriteLog("NoFuallVerify:CheckedListBox:Items.AddRange", ShowLogType.Log_Info)
                            GoTo C2
                        ElseIf VFieldType(VControlName) = "System.Windows.Forms.CheckedListBox" And VPropertynName = "Items.AddRange" Then
                            GoTo C2
                        End If
                End Select
            Catch ex As Exception
                ' Any failure aborts only the current statement; edits already queued for it stay
                ' in VOpertion.
                WriteLog("Er221280303272", ex, ShowLogType.Log_Info)
            End Try
        Next
    End Sub
    ''' <summary>
    ''' True when Name is the recorded name of a WithEvents field; a linear search over the recorded
    ''' fields.
    ''' </summary>
    Public Function IsFieldExists(Name As String)
        For Each item In VFieldDeclaration
            If item.Value = Name Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' For each known control, and "Me" for the form, queues one ApplyResources call in front of
    ''' the first statement of InitializeComponent that starts after Me.SuspendLayout() and targets
    ''' that control.
    ''' </summary>
    Public Sub InitailAllControlInsertPoint()
        If IsNothing(VInitializeComponentMethodBlock) Then Return
        Dim vControlName As String = ""
        Dim vPropertyName As String = ""
        Dim VResxName As String = ""
        Dim VStartPoint As Integer = VMeSuspendLayoutStartPoint
        Dim VExistsPoint = False
        Dim VIsMedControl = False
        Dim VStr As String = ""
        For Each itemVFieldType In VFieldType
            Try
                ' Reset for each control so an earlier control's insertion point is never reused;
                ' if SuspendLayout was not found, the threshold is 0 and any statement qualifies.
                VStartPoint = 0
                VExistsPoint = False
                For Each item As SyntaxNode In VInitializeComponentMethodBlock.ChildNodes()
                    vControlName = ""
                    vPropertyName = ""
                    VResxName = ""
                    If GetControlProeprtyName(item, vControlName, vPropertyName, VResxName, VIsMedControl) = False Then Continue For
                    If vControlName <> itemVFieldType.Key Then
                        Continue For
                    Else
                        If item.SpanStart > VMeSuspendLayoutStartPoint Then
                            VStartPoint = item.SpanStart
                            VExistsPoint = True
                            Exit For
                        End If
                    End If
                Next
                ' Controls with no qualifying statement in InitializeComponent get no
                ' ApplyResources call.
                If VExistsPoint = False Then Continue For
                ' The form itself uses the "$this" resource prefix, matching keys such as
                ' "$this.Text" recorded by InitialAllValue.
                If itemVFieldType.Key = "Me" Then
                    ' The insertion goes at the statement's SpanStart, after its indentation, so
                    ' the trailing line break plus eight spaces re-indents the statement that
                    ' follows.
                    VStr = "resources.ApplyResources(Me,""$this"")" & GetFileCodeScan_NewRowStr() & Space(8)
                Else
                    VStr = $"resources.ApplyResources(Me.{itemVFieldType.Key}, ""{itemVFieldType.Key}"")" & GetFileCodeScan_NewRowStr() & Space(8)
                End If
                VOpertion.Add(New ContentItem(ModeEnum.Add, VStartPoint, VStr))
                WriteLog("ControlPoint:" & VStartPoint.ToString, ShowLogType.Log_Info)
            Catch ex As Exception
                WriteLog("Er321280303250", ex, ShowLogType.Log_Error)
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Resolves a statement to control name, member path, resource key, and whether the member is
    ''' reached without a leading Me. Returns False for any statement the rewrites must skip.
    ''' </summary>
    Public Function GetControlProeprtyName(ByRef item As SyntaxNode, ByRef VControlName As String, ByRef VPropertynName As String, ByRef VResxName As String, ByRef VIsMedControl As Boolean) As Boolean
        If item.ChildNodes.Count <= 0 Then Return False
        Try
            If item.IsKind(SyntaxKind.SimpleAssignmentStatement) = False And item.IsKind(SyntaxKind.ExpressionStatement) = False Then
                Return False
            End If
            Dim VSimpleMemberAccessExpressionStatement As SyntaxNode = item
            Dim vSimpleMemberAccessExpressionChildNodes = VSimpleMemberAccessExpressionStatement.ChildNodes()
            ' Assignments carry the member access directly; call statements carry it inside the
            ' invocation, as in Me.toolTip1.SetToolTip(…).
            If vSimpleMemberAccessExpressionChildNodes.Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).Count() <= 0 Then
                If vSimpleMemberAccessExpressionChildNodes.Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).Count() > 0 Then
                    VSimpleMemberAccessExpressionStatement = VSimpleMemberAccessExpressionStatement.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.InvocationExpression)).First()
                Else
                    Dim vFullText1 = item.ToFullString()
                    Console.WriteLine()
                    Return False
                End If
            End If
            Dim vFullText As String = item.ToFullString()
            Dim vMemberAccessExpression = VSimpleMemberAccessExpressionStatement.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).First()
            Dim vChildNodes = vMemberAccessExpression.ChildNodes()
            ' Me is the direct receiver, as in Me.Text = "…", giving property Text and key
            ' "$this.Text". The control is "Me" only when that name is not a field, so Me.button1
            ' = New Button() leaves the control name as passed in.
            If vChildNodes.Where(Function(x) x.IsKind(SyntaxKind.MeExpression)).Count() > 0 Then
                VPropertynName = vChildNodes.Where(Function(x) x.IsKind(SyntaxKind.IdentifierName)).First().GetFirstToken().GetIdentifierText
                VResxName = "$this." & VPropertynName
                If Not IsFieldExists(VPropertynName) Then
                    VControlName = "Me"
                End If
            Else
                ' For Me.button1.Text this yields control "button1" and property "Text." before
                ' the trailing dot is trimmed.
                GetPropertyName(vMemberAccessExpression, VControlName, VPropertynName)
                If VPropertynName.EndsWith(".") Then
                    VPropertynName = VPropertynName.Substring(0, VPropertynName.Length - 1)
                End If
                ' No Me at the root, for example column1.HeaderText, gives control empty and
                ' property "column1.HeaderText". A single part is rejected; two or more parts
                ' become the key itself, and the member is flagged VIsMedControl.
                If String.IsNullOrWhiteSpace(VControlName) Then
                    If VPropertynName.Split(".").Count < 2 Then
                        Return False
                    Else
                        VResxName = VPropertynName
                        VIsMedControl = True
                        Return True
                    End If
                End If
                ' Rooted at Me through a control, the key is control plus path, and the control
                ' must be a recorded WithEvents field.
                VResxName = VControlName & "." & VPropertynName
                If Not IsFieldExists(VControlName) Then
                    Return False
                End If
            End If
        Catch ex As Exception
            WriteLog("Er321280303283", ex, ShowLogType.Log_Info)
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Recurses down nested member accesses and prepends each name with a dot, so
    ''' Me.comboBox1.Items.AddRange gives "AddRange.", then "Items.AddRange.", and finally control
    ''' "comboBox1".
    ''' </summary>
    Public Sub GetPropertyName(ByRef VSimpleMemberEx As MemberAccessExpressionSyntax, ByRef ControlName As String, ByRef PropertyName As String)
        Try
            Dim vSimpleMemberExChildNodes = VSimpleMemberEx.ChildNodes()
            If vSimpleMemberExChildNodes.Where(Function(x) x.IsKind(SyntaxKind.MeExpression)).Count() > 0 Then
                ' At the innermost level, Me.x, the identifier is the control name and nothing is
                ' added to PropertyName.
                ControlName = VSimpleMemberEx.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.IdentifierName)).First().GetFirstToken().GetIdentifierText()
            Else
                ' Children are walked in reverse so that in an access like a.b, where both sides
                ' are identifiers, b is prepended first and a ends up in front: "a.b.".
                For Each item In VSimpleMemberEx.ChildNodes.Reverse
                    If item.IsKind(SyntaxKind.IdentifierName) = False Then Continue For
                    Dim VName As String = item.GetFirstToken.GetIdentifierText()
                    PropertyName = VName & "." & PropertyName
                Next
                ' A nested member access on the left side carries the rest of the path, so
                ' recursion continues toward the root receiver.
                If VSimpleMemberEx.ChildNodes.Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).Count() > 0 Then
                    Dim VSimpleMember = VSimpleMemberEx.ChildNodes().Where(Function(x) x.IsKind(SyntaxKind.SimpleMemberAccessExpression)).First()
                    Call GetPropertyName(VSimpleMember, ControlName, PropertyName)
                End If
            End If
        Catch ex As Exception
            WriteLog("Er421280303211", ex, ShowLogType.Log_Info)
        End Try
    End Sub
    ''' <summary>
    ''' Walker that gathers every string literal node under the node it visits; InitialAllValue uses
    ''' it to collect Items.AddRange arguments.
    ''' </summary>
    Public Class VisualGetStringLiteral
        Inherits VisualBasicSyntaxRewriter
        Public VList As New List(Of SyntaxNode)
        Public Sub New()
            MyBase.New(False)
        End Sub
        Public Overrides Function VisitLiteralExpression(node As LiteralExpressionSyntax) As SyntaxNode
            If node.IsKind(SyntaxKind.StringLiteralExpression) Then
                VList.Add(node)
            End If
            Return MyBase.VisitLiteralExpression(node)
        End Function

    End Class
End Class
End Namespace

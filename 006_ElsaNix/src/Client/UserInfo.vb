' Holds a user account record exchanged through data contract serialization, and builds a stacked
' list of progress bars for keyed tasks. UserInfo keeps each value in a private field behind a
' property, and the property raises PropertyChanged only when the stored value changes.
' DocumentManager_WidgetView_Sort hosts a one-column widget view inside a user control placed on a
' scrollable parent. Process_Add creates one bar per key, Process_Set moves a bar by its key, and
' a 300 ms timer reorders the rows so the newest bar sits at the top. The key dictionary and each
' document's creation-time tag are the state these calls share.
Namespace Client
''' <summary>
''' DataContractSerializer uses the contract name and namespace given here. The Serializable
''' attribute also allows formatter serialization of the private fields.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 Global.System.Runtime.Serialization.DataContractAttribute(Name:="UserInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/Qt.MyClass"),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.SerializableAttribute()>  _
Public Class UserInfo
    Inherits Object
    Implements Global.System.Runtime.Serialization.IExtensibleDataObject, Global.System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Formatter serialization skips this field. Under data contract serialization it holds members
    ''' the contract does not declare, so they survive a read-then-write round trip.
    ''' </summary>
    <Global.System.NonSerializedAttribute()>  _
    Private extensionDataField As Global.System.Runtime.Serialization.ExtensionDataObject
    
    Private _UserUseCharCountField As Long
    
    Private _PasswordField As String
    
    Private _UpLongIpField As String
    
    Private _UserHeadImageField As String
    
    Private _ShowNameField As String
    
    Private _UserVipTypeNameField As String
    
    Private _VipUpdateCountDateField As Date
    
    Private _UserMoneyField As Single
    
    Private _UserVipTypeField As Long
    
    Private _UserNmaeField As String
    
    Private _VipStartDateField As Date
    
    Private _UserMailField As String
    
    Private ResultField As ReturnResultEnum
    
    Private _UpLongPcInfoField As String
    
    Private _UserLongTokeField As String
    
    ''' <summary>
    ''' Raw image bytes, sent as a separate required member alongside the string _UserHeadImage.
    ''' </summary>
    Private _UserHeadImage_Field() As Byte
    
    Private _UserCharCountField As Long
    
    Private _VipEndDateField As Date
    
    Private _UpLongDateField As Date
    
    Private _LoginInfoIdField As Integer
    
    ''' <summary>
    ''' Hidden from property grids. The serializer reads and writes this value itself.
    ''' </summary>
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As Global.System.Runtime.Serialization.ExtensionDataObject Implements Global.System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Every member is required, so deserializing a message that lacks any of them throws instead
    ''' of leaving the field at its default.
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UserMail() As String
        Get
            Return Me._UserMailField
        End Get
        Set
            ' Strings are compared by reference. Assigning an equal string held in a different
            ' instance still raises PropertyChanged, while assigning the same instance again does
            ' not.
            If (Object.ReferenceEquals(Me._UserMailField, value) <> true) Then
                Me._UserMailField = value
                Me.RaisePropertyChanged("_UserMail")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UpLongPcInfo() As String
        Get
            Return Me._UpLongPcInfoField
        End Get
        Set
            If (Object.ReferenceEquals(Me._UpLongPcInfoField, value) <> true) Then
                Me._UpLongPcInfoField = value
                Me.RaisePropertyChanged("_UpLongPcInfo")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UpLongIp() As String
        Get
            Return Me._UpLongIpField
        End Get
        Set
            If (Object.ReferenceEquals(Me._UpLongIpField, value) <> true) Then
                Me._UpLongIpField = value
                Me.RaisePropertyChanged("_UpLongIp")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UserMoney() As Single
        Get
            Return Me._UserMoneyField
        End Get
        Set
            ' Value types are compared with Equals, so writing the current value again changes
            ' nothing and raises no event.
            If (Me._UserMoneyField.Equals(value) <> true) Then
                Me._UserMoneyField = value
                Me.RaisePropertyChanged("_UserMoney")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UserUseCharCount() As Long
        Get
            Return Me._UserUseCharCountField
        End Get
        Set
            If (Me._UserUseCharCountField.Equals(value) <> true) Then
                Me._UserUseCharCountField = value
                Me.RaisePropertyChanged("_UserUseCharCount")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UpLongDate() As Date
        Get
            Return Me._UpLongDateField
        End Get
        Set
            ' Date.Equals compares ticks and ignores Kind, so the same clock value with a
            ' different Kind counts as unchanged and raises no event.
            If (Me._UpLongDateField.Equals(value) <> true) Then
                Me._UpLongDateField = value
                Me.RaisePropertyChanged("_UpLongDate")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property Result() As ReturnResultEnum
        Get
            Return Me.ResultField
        End Get
        Set
            If (Me.ResultField.Equals(value) <> true) Then
                Me.ResultField = value
                Me.RaisePropertyChanged("Result")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UserHeadImage() As String
        Get
            Return Me._UserHeadImageField
        End Get
        Set
            If (Object.ReferenceEquals(Me._UserHeadImageField, value) <> true) Then
                Me._UserHeadImageField = value
                Me.RaisePropertyChanged("_UserHeadImage")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _ShowName() As String
        Get
            Return Me._ShowNameField
        End Get
        Set
            If (Object.ReferenceEquals(Me._ShowNameField, value) <> true) Then
                Me._ShowNameField = value
                Me.RaisePropertyChanged("_ShowName")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UserVipTypeName() As String
        Get
            Return Me._UserVipTypeNameField
        End Get
        Set
            If (Object.ReferenceEquals(Me._UserVipTypeNameField, value) <> true) Then
                Me._UserVipTypeNameField = value
                Me.RaisePropertyChanged("_UserVipTypeName")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _VipStartDate() As Date
        Get
            Return Me._VipStartDateField
        End Get
        Set
            If (Me._VipStartDateField.Equals(value) <> true) Then
                Me._VipStartDateField = value
                Me.RaisePropertyChanged("_VipStartDate")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UserVipType() As Long
        Get
            Return Me._UserVipTypeField
        End Get
        Set
            If (Me._UserVipTypeField.Equals(value) <> true) Then
                Me._UserVipTypeField = value
                Me.RaisePropertyChanged("_UserVipType")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _VipEndDate() As Date
        Get
            Return Me._VipEndDateField
        End Get
        Set
            If (Me._VipEndDateField.Equals(value) <> true) Then
                Me._VipEndDateField = value
                Me.RaisePropertyChanged("_VipEndDate")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _VipUpdateCountDate() As Date
        Get
            Return Me._VipUpdateCountDateField
        End Get
        Set
            If (Me._VipUpdateCountDateField.Equals(value) <> true) Then
                Me._VipUpdateCountDateField = value
                Me.RaisePropertyChanged("_VipUpdateCountDate")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UserLongToke() As String
        Get
            Return Me._UserLongTokeField
        End Get
        Set
            If (Object.ReferenceEquals(Me._UserLongTokeField, value) <> true) Then
                Me._UserLongTokeField = value
                Me.RaisePropertyChanged("_UserLongToke")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UserHeadImage_() As Byte()
        Get
            Return Me._UserHeadImage_Field
        End Get
        Set
            ' The array is compared by reference. Replacing it raises the event, but changing
            ' bytes inside the current array does not.
            If (Object.ReferenceEquals(Me._UserHeadImage_Field, value) <> true) Then
                Me._UserHeadImage_Field = value
                Me.RaisePropertyChanged("_UserHeadImage_")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UserNmae() As String
        Get
            Return Me._UserNmaeField
        End Get
        Set
            If (Object.ReferenceEquals(Me._UserNmaeField, value) <> true) Then
                Me._UserNmaeField = value
                Me.RaisePropertyChanged("_UserNmae")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _UserCharCount() As Long
        Get
            Return Me._UserCharCountField
        End Get
        Set
            If (Me._UserCharCountField.Equals(value) <> true) Then
                Me._UserCharCountField = value
                Me.RaisePropertyChanged("_UserCharCount")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _Password() As String
        Get
            Return Me._PasswordField
        End Get
        Set
            If (Object.ReferenceEquals(Me._PasswordField, value) <> true) Then
                Me._PasswordField = value
                Me.RaisePropertyChanged("_Password")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property _LoginInfoId() As Integer
        Get
            Return Me._LoginInfoIdField
        End Get
        Set
            If (Me._LoginInfoIdField.Equals(value) <> true) Then
                Me._LoginInfoIdField = value
                Me.RaisePropertyChanged("_LoginInfoId")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Raised synchronously on the thread that runs the setter, after the backing field already
    ''' holds the new value.
    ''' </summary>
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' RaiseEvent does nothing when no handler is attached, so the setters also work without
        ' subscribers.
        RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class



End Namespace
Namespace QT.DevExpress_
''' <summary>
''' Owns a DocumentManager whose widget view shows one progress bar per row. VSort maps keys to
''' bars, and VLastTag gives each document a creation order.
''' </summary>
Public Class DocumentManager_WidgetView_Sort
    Public VXtraScrollableControl As DevExpress.XtraEditors.XtraScrollableControl
    ''' <summary>
    ''' Maps each key to its bar. Keys stay unique because Dictionary.Add throws on a repeat, and
    ''' Process_Set looks bars up here.
    ''' </summary>
    Public VSort As New Dictionary(Of String, DevExpress.XtraEditors.ProgressBarControl)
    ''' <summary>
    ''' The last tag handed out, kept so that each new document's tag is strictly later than the one
    ''' before.
    ''' </summary>
    Private VLastTag As Date

    ''' <summary>
    ''' A Windows Forms timer, so Tick, and with it Sort, runs on the UI thread.
    ''' </summary>
    Public VTimer As New Timer

    ''' <summary>
    ''' Builds a bar for VKey, registers it, makes room in the view and places it as a new document.
    ''' Returns the bar so the caller can drive it directly, although Process_Set can also reach it
    ''' by key.
    ''' </summary>
    Public Function Process_Add(VKey As String, VMaxValue As Integer, VMinValue As Integer) As DevExpress.XtraEditors.ProgressBarControl
        Dim VProcessBarControl As New DevExpress.XtraEditors.ProgressBarControl
        VProcessBarControl.Tag = VKey

        VProcessBarControl.Properties.Maximum = VMaxValue
        VProcessBarControl.Properties.Minimum = VMinValue
        VProcessBarControl.Dock = DockStyle.Fill
        VProcessBarControl.Properties.ShowTitle = True

        VProcessBarControl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        ' Uses a custom format whose text includes the key, so the bar's title names the task.
        VProcessBarControl.Properties.DisplayFormat.FormatString = "開始 : " & VKey.ToString
        VProcessBarControl.BackColor = Color.White
        VProcessBarControl.ForeColor = Color.FromArgb(197, 174, 242)

        ' Registration happens before the view is touched. A duplicate key throws here, and
        ' nothing is added to the view.
        VSort.Add(VKey, VProcessBarControl)

        ' Past 20 rows, one finished bar is removed to make room. If none has finished, a new
        ' row is added for the new bar.
        If Me.VWidgetView.Rows.Count > 20 Then
            ' Scans documents in view order and removes only the first one whose bar has reached
            ' its Maximum. Exit For stops the loop right after the collection is changed.
            For Each VDocument As DevExpress.XtraBars.Docking2010.Views.Widget.Document In Me.VWidgetView.Documents
                Dim VValue As Integer = CType(VDocument.Control, DevExpress.XtraEditors.ProgressBarControl).Position
                If VValue = CType(VDocument.Control, DevExpress.XtraEditors.ProgressBarControl).Properties.Maximum Then
                    ' The bar's Tag holds its key, so this drops the matching entry from VSort.
                    VSort.Remove((CType(VDocument.Control, DevExpress.XtraEditors.ProgressBarControl).Tag))
                    Me.VWidgetView.Documents.Remove(VDocument)
                    Exit For
                Else
                    ' Pumps pending window messages between checks of bars that are still running.
                    Windows.Forms.Application.DoEvents()
                End If
            Next VDocument
            Console.WriteLine(VSort.Count.ToString)
        End If
        ' A row is added only when every row already holds a document. For example, 5 documents in
        ' 5 rows adds a sixth row, while 20 documents left in 21 rows after a removal adds none.
        If Me.VWidgetView.Documents.Count >= Me.VWidgetView.Rows.Count Then
            Me.VWidgetView.Rows.Add(New DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition())
            ' The row height of 40 pixels matches the VDoc.Height set below.
            Me.VWidgetView.Rows(Me.VWidgetView.Rows.Count - 1).Length.UnitType = DevExpress.XtraBars.Docking2010.Views.Widget.LengthUnitType.Pixel
            Me.VWidgetView.Rows(Me.VWidgetView.Rows.Count - 1).Length.UnitValue = 40
            ' The host grows by 40 pixels of row plus 3 of spacing for each row added. For
            ' example, three rows give a height of 129.
            Me.VXtraUserControl.Size = New Size(Me.VXtraUserControl.Size.Width, Me.VXtraUserControl.Size.Height + 40 + 3)
        End If
        ' Adding the document puts the bar into the view. Its caption and ControlName both carry
        ' the key.
        Dim VDoc As DevExpress.XtraBars.Docking2010.Views.Widget.Document = Me.VWidgetView.AddDocument(VProcessBarControl, Nothing)
        VDoc.Caption = VKey
        Dim VTag As Date = Now()
        ' Two adds within the same clock reading would otherwise share a time. Bumping the second
        ' to T plus one tick keeps every tag unique, so SortedDictionary.Add in Sort does not
        ' throw.
        If VTag <= VLastTag Then VTag = VLastTag.AddTicks(1)
        VLastTag = VTag
        VDoc.Tag = VTag
        VDoc.Width = Me.VXtraUserControl.Size.Width
        VDoc.Height = 40
        VDoc.ControlName = VKey
        ' A new bar starts in the last row, and the next Sort tick moves it to row 0.
        VDoc.RowIndex = Me.VWidgetView.Rows.Count - 1
        VDoc.AllowCaptionColorBlending = False
        Return VProcessBarControl
    End Function
    Private Sub VTimer_Tick(sender As Object, e As EventArgs)
        Sort()
    End Sub
    Private Sub WidgetView1_QueryControl(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs)
        e.Control = VSort(e.Document.ControlName)
    End Sub
    ''' <summary>
    ''' Orders documents by their creation tag and assigns row indexes newest first. The work runs
    ''' inside an animation batch, so all the moves play together.
    ''' </summary>
    Private Sub Sort()
        Me.VWidgetView.BeginUpdateAnimation()
        Try
            Dim VSortedDictionary As New SortedDictionary(Of Date, DevExpress.XtraBars.Docking2010.Views.Widget.Document)
            For Each VDocument As DevExpress.XtraBars.Docking2010.Views.Widget.Document In Me.VWidgetView.Documents
                ' Tag is an Object that is converted to Date here. A duplicate tag would throw,
                ' and that tick's reassignment would be skipped.
                VSortedDictionary.Add(VDocument.Tag, VDocument)
            Next VDocument

            Dim index As Integer = 0
            ' Reverse walks from the latest tag to the earliest. For example, tags at 1s, 2s and
            ' 3s get rows 2, 1 and 0.
            For Each item In VSortedDictionary.Reverse
                item.Value.RowIndex = index
                index += 1
            Next item
        Catch ex As Exception

        End Try
        ' Runs even after an exception, because the Catch swallows it. Each BeginUpdateAnimation
        ' is therefore matched.
        Me.VWidgetView.EndUpdateAnimation()
    End Sub
    Private Sub WidgetView1_PopupMenuShowing(sender As Object, e As DevExpress.XtraBars.Docking2010.Views.PopupMenuShowingEventArgs)
        ' Cancelling the event suppresses the view's context menu on every right-click.
        e.Cancel = True
    End Sub
    Public VDocument As DevExpress.XtraBars.Docking2010.DocumentManager = Nothing
    Public VWidgetView As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView = Nothing
    Public VXtraUserControl As DevExpress.XtraEditors.XtraUserControl = Nothing
    ''' <summary>
    ''' Builds the chain from the parent to the user control to the DocumentManager and WidgetView,
    ''' then starts the sort timer. The user control copies VParent's width only once, here.
    ''' </summary>
    Public Sub New(VParent As DevExpress.XtraEditors.XtraScrollableControl, VScrollIsRight As Boolean)
        VXtraScrollableControl = VParent
        If VScrollIsRight Then
            ' Mirrors the parent when asked. The user control is set back to left-to-right below,
            ' so its own layout is not mirrored.
            VXtraScrollableControl.RightToLeft = RightToLeft.Yes
        End If

        VXtraUserControl = New DevExpress.XtraEditors.XtraUserControl
        VXtraUserControl.Appearance.BackColor = Color.Transparent
        VXtraScrollableControl.Controls.Add(VXtraUserControl)

        VXtraUserControl.Location = New Point(0, 0)
        ' Starts with zero height and grows by 43 pixels per added row.
        VXtraUserControl.Size = New Size(VXtraScrollableControl.Size.Width, 0)
        VXtraUserControl.RightToLeft = RightToLeft.No
        VXtraUserControl.BackColor = Color.Transparent

        VDocument = New DevExpress.XtraBars.Docking2010.DocumentManager
        VWidgetView = New DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView
        AddHandler VWidgetView.PopupMenuShowing, AddressOf WidgetView1_PopupMenuShowing
        VWidgetView.Appearance.BackColor = Color.Transparent
        VDocument.ViewCollection.Add(VWidgetView)
        VDocument.View = VWidgetView
        VWidgetView.UseDocumentSelector = DevExpress.Utils.DefaultBoolean.False
        VWidgetView.LayoutMode = DevExpress.XtraBars.Docking2010.Views.Widget.LayoutMode.TableLayout
        ' Uses one column and no rows. Each document spans the full width, and Process_Add adds
        ' rows as needed.
        VWidgetView.Columns.Clear()
        VWidgetView.Columns.Add(New DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition())
        VWidgetView.Rows.Clear()
        VWidgetView.DocumentProperties.ShowBorders = False
        VWidgetView.AllowDocumentStateChangeAnimation = DevExpress.Utils.DefaultBoolean.True
        VWidgetView.AllowStartupAnimation = DevExpress.Utils.DefaultBoolean.True
        VWidgetView.Appearance.BackColor = Color.Transparent
        ' Hosting the manager in the user control makes that control's height, which Process_Add
        ' grows, the area the widget view lays out.
        VDocument.ContainerControl = VXtraUserControl
        VTimer.Interval = 300
        AddHandler VTimer.Tick, AddressOf VTimer_Tick
        ' Sort begins running every 300 ms as soon as construction ends, even when there are no
        ' bars yet.
        VTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Unknown keys are ignored without error, including keys removed when a finished bar was
    ''' dropped.
    ''' </summary>
    Public Sub Process_Set(VKey As String, VValue As Integer)
        If VSort.ContainsKey(VKey) Then
            VSort.Item(VKey).Position = VValue
        End If
    End Sub
End Class

End Namespace

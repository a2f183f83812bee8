' Holds one serializable result record: a user token, a source text and a target text, each with a
' language string, a result code, and an unsigned character count. The data contract serializer
' reads and writes each value through its property. Each setter stores the value and raises
' PropertyChanged only when the new value differs from the stored one. ExtensionData keeps members
' the contract does not declare, so they survive a read-then-write round trip.
Namespace Client
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="ThResult", [Namespace]:="http://schemas.datacontract.org/2004/07/Qt.MyClass"),  _
 System.SerializableAttribute()>  _
Public Class ThResult
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' NonSerialized keeps this field out of the binary serialization that SerializableAttribute
    ''' enables. Data contract round-tripping reaches it through the ExtensionData property instead.
    ''' </summary>
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    Private UserTokeField As String
    
    Private VTragetStrField As String
    
    Private ResultField As ReturnResultEnum
    
    Private VTragetLangField As String
    
    Private VSoucesLangField As String
    
    Private VSoucesField As String
    
    ''' <summary>
    ''' ULong keeps the count non-negative, ranging from 0 to 18446744073709551615.
    ''' </summary>
    Private UserAllUseCharCountaField As ULong
    
    ''' <summary>
    ''' After construction the strings are Nothing, Result holds the enum's zero value and the count
    ''' is 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' With IsRequired set to true, deserialization fails when the incoming data lacks this member.
    ''' The same rule holds for every member below.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property UserToke() As String
        Get
            Return Me.UserTokeField
        End Get
        Set
            ' ReferenceEquals compares references, not text. Assigning an equal string held in a
            ' different instance still stores it and raises the event, while assigning Nothing
            ' over Nothing does neither.
            If (Object.ReferenceEquals(Me.UserTokeField, value) <> true) Then
                Me.UserTokeField = value
                ' The field is updated before the event is raised, so handlers that read the
                ' property see the new value.
                Me.RaisePropertyChanged(StringDecoder._2281())
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property VTragetStr() As String
        Get
            Return Me.VTragetStrField
        End Get
        Set
            If (Object.ReferenceEquals(Me.VTragetStrField, value) <> true) Then
                Me.VTragetStrField = value
                Me.RaisePropertyChanged(StringDecoder._2285())
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property Result() As ReturnResultEnum
        Get
            Return Me.ResultField
        End Get
        Set
            ' Equals on the enum compares values, so assigning the current code again raises
            ' nothing.
            If (Me.ResultField.Equals(value) <> true) Then
                Me.ResultField = value
                Me.RaisePropertyChanged(StringDecoder._2250())
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property VTragetLang() As String
        Get
            Return Me.VTragetLangField
        End Get
        Set
            If (Object.ReferenceEquals(Me.VTragetLangField, value) <> true) Then
                Me.VTragetLangField = value
                Me.RaisePropertyChanged(StringDecoder._2284())
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property VSoucesLang() As String
        Get
            Return Me.VSoucesLangField
        End Get
        Set
            If (Object.ReferenceEquals(Me.VSoucesLangField, value) <> true) Then
                Me.VSoucesLangField = value
                Me.RaisePropertyChanged(StringDecoder._2283())
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property VSouces() As String
        Get
            Return Me.VSoucesField
        End Get
        Set
            If (Object.ReferenceEquals(Me.VSoucesField, value) <> true) Then
                Me.VSoucesField = value
                Me.RaisePropertyChanged(StringDecoder._2282())
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property UserAllUseCharCounta() As ULong
        Get
            Return Me.UserAllUseCharCountaField
        End Get
        Set
            ' This is a value comparison: setting 5 when the field holds 5 raises nothing, while
            ' changing 5 to 6 stores 6 and raises the event once.
            If (Me.UserAllUseCharCountaField.Equals(value) <> true) Then
                Me.UserAllUseCharCountaField = value
                Me.RaisePropertyChanged(StringDecoder.DecodedText042())
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached. Because the method is Protected,
    ''' derived classes can signal changes as well.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace

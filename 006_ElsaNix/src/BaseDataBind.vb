' Walks a control tree by reflection and copies values between each recognized control and one
' data-source object, in either direction. The constructor stores the root control and the source,
' then immediately runs a load pass. AddDataBind and RefreshBind repeat that pass, while
' SaveDataBind runs the reverse one; the shared VBindToControl flag tells ProertyBindValue which
' way to copy. DataBind recurses through child collections, and DataBind_ToType picks a default
' member for each control by its full type name. GetBindName lets per-name or per-type
' dictionaries override that default, and GetProperyValue does the case-insensitive member lookups
' used throughout.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class BaseDataBind

    ''' <summary>
    ''' Names of controls that are skipped together with their whole subtree. It is never Nothing
    ''' after construction, so DataBind can call Contains without a null check.
    ''' </summary>
    Private VAssControlName As String() = {}

    ''' <summary>
    ''' Maps a control's full type name to the member that carries its bound value. It also lets
    ''' DataBind_ToType handle types that have no case of their own.
    ''' </summary>
    Private VCustomTypeBindProperty As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Maps a control's name, read through GetProperyValue, to a member name. A hit here wins over
    ''' both the type map and the type's default.
    ''' </summary>
    Private VCustomControlNameBindProperty As Dictionary(Of String, String) = Nothing

    ''' <summary>
    ''' Direction flag shared by the public entry points and ProertyBindValue: True copies source to
    ''' control, False copies control to source. Each public pass sets it before walking.
    ''' </summary>
    Private VBindToControl As Boolean = True

    ''' <summary>
    ''' Root of the walked tree. AddDataBind(VBindControl) replaces it, so later refresh and save
    ''' passes follow the new root.
    ''' </summary>
    Dim VBingdObject As Object = Nothing

    ''' <summary>
    ''' Object whose members are matched, by the bind name each control carries, against the
    ''' controls' values.
    ''' </summary>
    Dim VDataSouces As Object = Nothing 'Nguồn gốc

    ''' <summary>
    ''' Binding runs at the end of construction, so the source must already hold the values the
    ''' controls should show.
    ''' </summary>
    Public Sub New(ByRef VBindControl As Object, 'Control cần bindata
                   ByRef VBindDataSouces As Object, 'công trình tứ nào thì bindata ở đây đổ ra theo nguyên tắv giống nhau
                   Optional AssName As String() = Nothing,
                   Optional ByVal VCustomControlNameBindProperty As Dictionary(Of String, String) = Nothing,
                   Optional ByVal VCustomTypeBindProperty As Dictionary(Of String, String) = Nothing)
        VDataSouces = VBindDataSouces
        VBingdObject = VBindControl
        If IsNothing(AssName) Then
            VAssControlName = {}
        Else
            VAssControlName = AssName
        End If
        ' Both dictionaries are stored before AddDataBind runs because GetBindName and
        ' DataBind_ToType read them during that first pass.
        Me.VCustomTypeBindProperty = VCustomTypeBindProperty
        Me.VCustomControlNameBindProperty = VCustomControlNameBindProperty
        AddDataBind()
    End Sub

    ''' <summary>
    ''' Resolution order is name map, then type map, then the caller's default. Example: a control
    ''' named "txtQty" with name map {"txtQty": "EditValue"} gets "EditValue" even if the type map
    ''' has an entry for its type.
    ''' </summary>
    Private Function GetBindName(ByRef VSubObject As Object, TypeName As String, DefaultBindPropertyName As String) As String
        If Not IsNothing(VCustomControlNameBindProperty) Then
            If VCustomControlNameBindProperty.Count > 0 Then
                ' A missing, null or whitespace control name falls through to the type-map lookup
                ' instead of failing.
                If Not IsNothing(GetProperyValue(VSubObject, StringDecoder.DecodeString146())) Then
                    Dim Value = GetProperyValue(VSubObject, StringDecoder.DecodeString146())
                    If Not String.IsNullOrWhiteSpace(CStr(Value)) Then
                        If VCustomControlNameBindProperty.ContainsKey(CStr(Value)) Then
                            Return VCustomControlNameBindProperty(CStr(Value))
                        End If
                    End If
                End If
            End If
        End If
        ' A null, empty or non-matching type map leaves the type's hard-coded default in force.
        If IsNothing(VCustomTypeBindProperty) Then
            Return DefaultBindPropertyName
        End If
        If VCustomTypeBindProperty.Count <= 0 Then
            Return DefaultBindPropertyName
        End If
        If Not VCustomTypeBindProperty.ContainsKey(TypeName) Then
            Return DefaultBindPropertyName
        End If
        Return VCustomTypeBindProperty(TypeName)
    End Function

    ''' <summary>
    ''' Copies the list's items, in enumeration order, into a new object array; an empty list yields
    ''' an empty array.
    ''' </summary>
    Private Function ToArray(ByRef viC As IList) As Object()
        Dim Vli As New List(Of Object)
        For Each ItV As Object In viC
            Vli.Add(ItV)
        Next
        Return Vli.ToArray
    End Function

    ''' <summary>
    ''' Entry point of a pass. It reads the root's child-collection member and continues only when
    ''' that value passes the interface check. The root itself is never bound, only its descendants.
    ''' </summary>
    Private Sub DataBind(ByRef VObj As Object)
        Dim VLc As Object = GetProperyValue(VObj, StringDecoder.DecodeString1947())
        If IsNothing(VLc) Then Exit Sub
        If IsNothing(VLc.GetType.GetInterface(StringDecoder.DecodeString1948())) Then Exit Sub
        DataBind(CType(VLc, IList))
    End Sub

    ''' <summary>
    ''' Depth-first walk where children are bound before their parent, each item being handled by
    ''' DataBind_ToType after its subtree.
    ''' </summary>
    Private Sub DataBind(ByRef vControl As IList)
        Dim ControlName As Object = Nothing
        For Each ItV As Object In vControl
            'if Item Doesn't Bind' ' Next
            ControlName = GetProperyValue(ItV, StringDecoder.DecodeString146())
            ' A listed name excludes the item and all its descendants, because the Continue
            ' happens before recursion.
            If Not IsNothing(ControlName) AndAlso VAssControlName.Contains(CStr(ControlName)) Then Continue For
            'Child Items
            Dim VLcx As Object = GetProperyValue(ItV, StringDecoder.DecodeString1947())
            ' An item whose child member exists but fails the interface check is skipped entirely,
            ' including its own binding, not just its children.
            If Not IsNothing(VLcx) AndAlso IsNothing(VLcx.GetType.GetInterface(StringDecoder.DecodeString1948())) Then Continue For
            If Not IsNothing(VLcx) Then
                DataBind(CType(VLcx, IList))
            End If
            If IsNothing(ItV.GetType) Then Continue For
            'Servser Control Servser' ' Next
            DataBind_ToType(ItV)
        Next
    End Sub

    ''' <summary>
    ''' Both directions first read the control's bind-name member; a missing or blank name means the
    ''' control is unbound and nothing changes.
    ''' </summary>
    Private Sub ProertyBindValue(PropertyOrFieldNmae As String, ByRef VBindObject As Object)
        Dim vBindName As Object = Nothing
        Dim VbindValue As Object = Nothing
        If VBindToControl Then
            vBindName = GetProperyValue(VBindObject, StringDecoder.DecodeString1992())
            If IsNothing(vBindName) Then Exit Sub
            If String.IsNullOrWhiteSpace(CStr(vBindName)) Then Exit Sub
            ' The source member is found with GetProperyValue, so the bind name matches regardless
            ' of case.
            VbindValue = GetProperyValue(VDataSouces, CStr(vBindName))
            ' A Nothing source value leaves the control untouched, so nulls in the source never
            ' clear a control.
            If IsNothing(VbindValue) Then Exit Sub
            ' GetProperty here is an exact-case public lookup, unlike the case-insensitive lookups
            ' used for reading.
            Dim VProperty = VBindObject.GetType.GetProperty(PropertyOrFieldNmae)
            If Not IsNothing(VProperty) Then
                Dim TypeProperty As Type = VProperty.GetGetMethod.ReturnType
                ' CTypeDynamic converts to the getter's return type, e.g. a source String "5" into
                ' an Integer property. A failed conversion throws, and the catch in
                ' DataBind_ToType ends only this control's binding.
                Dim ValueConverterType = CTypeDynamic(VbindValue, TypeProperty)
                VProperty.SetValue(VBindObject, ValueConverterType)
            Else
                Dim VField = VBindObject.GetType.GetField(PropertyOrFieldNmae)
                If Not IsNothing(VField) Then
                    ' Fields are assigned without conversion, and a type mismatch throws into the
                    ' same catch.
                    VField.SetValue(VBindObject, VbindValue)
                End If
            End If
        Else
            vBindName = GetProperyValue(VBindObject, StringDecoder.DecodeString1992())
            If IsNothing(vBindName) Then Exit Sub
            If String.IsNullOrWhiteSpace(CStr(vBindName)) Then Exit Sub
            ' Save direction: the control's member named by PropertyOrFieldNmae supplies the
            ' value, and a Nothing value leaves the source member unchanged.
            VbindValue = GetProperyValue(VBindObject, PropertyOrFieldNmae)
            If IsNothing(VbindValue) Then Exit Sub
            ' IgnoreCase lets a bind name "qty" match a source property "Qty", and Static also
            ' admits shared members.
            Dim VProperty = VDataSouces.GetType.GetProperty(CStr(vBindName), System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.IgnoreCase)
            If Not IsNothing(VProperty) Then
                Dim TypeProperty As Type = VProperty.PropertyType
                Dim ValueConverterType = CTypeDynamic(VbindValue, TypeProperty)
                ' The value is converted to the source property's declared type before assignment,
                ' mirroring the load direction.
                VProperty.SetValue(VDataSouces, ValueConverterType)
            Else
                Dim VField = VDataSouces.GetType.GetField(CStr(vBindName), System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.IgnoreCase)
                If Not IsNothing(VField) Then
                    VField.SetValue(VDataSouces, VbindValue)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the control's exact full type name, so a subclass of a listed type matches no
    ''' case and falls to Case Else. Several types share the same default member name.
    ''' </summary>
    Private Sub DataBind_ToType(ByRef SouObject As Object)
        ' Any exception while binding one control is caught and discarded, so the walk continues
        ' with the next item and failures are silent.
        Try
            Select Case SouObject.GetType.FullName
#Region "Servser Control Servser"
                Case StringDecoder.DecodeString1949()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                Case StringDecoder.DecodeString1950()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1984()), SouObject)
                Case StringDecoder.DecodeString1951()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1984()), SouObject)
                Case StringDecoder.DecodeString1952()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1354()), SouObject)
                Case StringDecoder.DecodeString1953()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1985()), SouObject)
                Case StringDecoder.DecodeString1954()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1985()), SouObject)
                Case StringDecoder.DecodeString1955()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1985()), SouObject)
                Case StringDecoder.DecodeString1956()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                Case StringDecoder.DecodeString1957()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                Case StringDecoder.DecodeString1958()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                Case StringDecoder.DecodeText160()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                Case StringDecoder.DecodeString1960()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1986()), SouObject)
                Case StringDecoder.DecodeString507()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1984()), SouObject)
                Case StringDecoder.DecodeString1961()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                Case StringDecoder.DecodeString1962()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                Case StringDecoder.DecodeString1963()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1987()), SouObject)
                Case StringDecoder.DecodeString1964()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1354()), SouObject)
                Case StringDecoder.DecodeString1965()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1985()), SouObject)
                Case StringDecoder.DecodeString1966()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1354()), SouObject)
                Case StringDecoder.DecodeString1967()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1984()), SouObject)
                Case StringDecoder.DecodeString1968()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                Case StringDecoder.DecodeString1969()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1985()), SouObject)
                Case StringDecoder.DecodeString1970()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1988()), SouObject)
                Case StringDecoder.DecodeString1971()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1989()), SouObject)
                Case StringDecoder.DecodeString1972()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1990()), SouObject)
                Case StringDecoder.DecodeString1973()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1991()), SouObject)
                Case StringDecoder.DecodeString1974()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1991()), SouObject)
                Case StringDecoder.DecodeText037()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1991()), SouObject)
                Case StringDecoder.DecodeString1976()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1987()), SouObject)
                Case StringDecoder.DecodeString1977()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1991()), SouObject)
                Case StringDecoder.DecodeString1978()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                Case StringDecoder.DecodeText030()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                Case StringDecoder.DecodeString1980()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1991()), SouObject)
                Case StringDecoder.DecodeString1981()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1991()), SouObject)
                Case StringDecoder.DecodeString1982()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1991()), SouObject)
                Case StringDecoder.DecodeString117()
                    ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, StringDecoder.DecodeString1788()), SouObject)
                ' Unlisted types are bound only when the type map has their full name. GetBindName
                ' still checks the name map first, with the type-map value as its fallback.
                Case Else
                    If IsNothing(VCustomTypeBindProperty) Then Exit Sub
                    If VCustomTypeBindProperty.Count <= 0 Then Exit Sub
                    If VCustomTypeBindProperty.ContainsKey(SouObject.GetType.FullName) Then
                        Dim ProertyName As String = VCustomTypeBindProperty(SouObject.GetType.FullName)
                        ProertyBindValue(GetBindName(SouObject, SouObject.GetType.FullName, ProertyName), SouObject)
                    Else
                        Exit Sub
                    End If
#End Region

            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the load pass on the current root, which pushes fresh source values into the
    ''' controls after the source changes.
    ''' </summary>
    Public Sub RefreshBind()
        AddDataBind(VBingdObject)
    End Sub

    Public Sub AddDataBind()
        AddDataBind(VBingdObject)
    End Sub

    Public Sub AddDataBind(ByRef VBindControl As Object) 'Databind to Control
        VBingdObject = VBindControl
        ' The flag is set back to True here because a previous SaveDataBind leaves it False.
        VBindToControl = True
        DataBind(VBingdObject)
    End Sub

    ''' <summary>
    ''' Copies control values back into the source. The flag stays False afterwards until the next
    ''' AddDataBind or RefreshBind.
    ''' </summary>
    Public Sub SaveDataBind()
        VBindToControl = False
        DataBind(VBingdObject)
    End Sub

    ''' <summary>
    ''' Matches names case-sensitively, fields before properties. A match holding Nothing does not
    ''' stop the search, so True means a non-null value was found. Value keeps the last read, which
    ''' may be Nothing when False is returned.
    ''' </summary>
    Private Function GetFildeValue(ByVal Tag As String, ByRef VBindObject As Object, ByRef value As Object) As Boolean
        For Each ItemF As System.Reflection.FieldInfo In VBindObject.GetType.GetFields
            If Tag = ItemF.Name Then
                value = ItemF.GetValue(VBindObject)
                If IsNothing(value) Then
                    'tìm tiếp ko tìm đc thì tìm thằng khác
                Else
                    Return True
                End If
            End If
        Next
        For Each ItemF As System.Reflection.PropertyInfo In VBindObject.GetType.GetProperties
            If Tag = ItemF.Name Then
                value = ItemF.GetValue(VBindObject)
                If IsNothing(value) Then
                    'tìm tiếp ko tìm đc thì tìm thằng khác
                Else
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Assigns the first member whose name matches exactly, fields before properties, without type
    ''' conversion. It returns False when no member has that name.
    ''' </summary>
    Private Function SetFildeValue(ByVal Tag As String, ByRef VBindObject As Object, ByRef value As Object) As Boolean
        For Each ItemF As System.Reflection.FieldInfo In VBindObject.GetType.GetFields
            If Tag = ItemF.Name Then
                ItemF.SetValue(VBindObject, value)
                Return True
            End If
        Next
        For Each ItemF As System.Reflection.PropertyInfo In VBindObject.GetType.GetProperties
            If Tag = ItemF.Name Then
                ItemF.SetValue(VBindObject, value)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Compares lowercased names, so lookups ignore case; properties are searched before fields and
    ''' the first match wins. It returns Nothing both for a missing member and for a member holding
    ''' Nothing, so callers cannot tell these apart.
    ''' </summary>
    Private Function GetProperyValue(ByRef Io As Object, PropertyName As String) As Object
        For Each ItemF As System.Reflection.PropertyInfo In Io.GetType.GetProperties
            If ItemF.Name.ToLower = PropertyName.ToLower Then
                Return ItemF.GetValue(Io)
            End If
        Next
        For Each ItemF As System.Reflection.FieldInfo In Io.GetType.GetFields
            If ItemF.Name.ToLower = PropertyName.ToLower Then
                Return ItemF.GetValue(Io)
            End If
        Next
        Return Nothing
    End Function
End Class

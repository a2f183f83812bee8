' Wraps System.Enum and reflection calls to map enum names to values and back and to read a custom
' attribute attached to a member. GetValue scans the values to turn a name into a value, and the
' value-based attribute lookup reuses it; lookups that find nothing return Nothing instead of
' throwing.
Namespace Qt.Computer
Public Class Enum_
#Disable Warning BC42105 ' 函数无法针对所有代码路径返回值
#Disable Warning BC42105 ' 函数无法针对所有代码路径返回值
#Disable Warning BC42105 ' 函数无法针对所有代码路径返回值
#Disable Warning BC42105 ' 函数无法针对所有代码路径返回值
    ''' <summary>
    ''' 获取枚举值   
    ''' </summary>
    ''' <param name="EnumType">枚举</param>
    ''' <param name="VEnumName">名称</param>
    ''' <returns></returns>
    Public Shared Function GetValue(ByVal EnumType As Type, ByVal VEnumName As String)
#Enable Warning BC42105 ' 函数无法针对所有代码路径返回值
#Enable Warning BC42105 ' 函数无法针对所有代码路径返回值
        ' Linear scan that compares each value's name with VEnumName and returns the first match.
        For Each VTorP In [Enum].GetValues(EnumType)
            If ([Enum].GetName(EnumType, VTorP) = VEnumName) Then
                Return VTorP
            End If
        Next
        ' Reached when no member has that name.
        Return Nothing
    End Function
    ''' <summary>
    ''' 获取枚举值以数组返回
    ''' </summary>
    ''' <param name="EnumType">枚举</param>
    ''' <returns></returns>
    Public Shared Function GetName(ByVal EnumType As Type) As String()
        Return [Enum].GetNames(EnumType)
    End Function
#Disable Warning BC42105 ' 函数无法针对所有代码路径返回值
    ''' <summary>
    ''' 获取枚举的属性绑定
    ''' </summary>
    ''' <param name="EnumType">枚举</param>
    ''' <param name="VEnumValue">枚举值</param>
    ''' <param name="AttarType">枚举特性值</param>
    ''' <returns></returns>
    Public Shared Function GetValueAttrObj(ByVal EnumType As Type, ByVal VEnumValue As String, ByVal AttarType As Type)
#Enable Warning BC42105 ' 函数无法针对所有代码路径返回值
        ' CObj sends the string to the Object overload, whose type test then matches it against
        ' member names instead of values.
        Return GetValueAttrObj(EnumType, CObj(VEnumValue), AttarType)
    End Function
#Disable Warning BC42105 ' 函数无法针对所有代码路径返回值
#Disable Warning BC42105 ' 函数无法针对所有代码路径返回值
#Disable Warning BC42105 ' 函数无法针对所有代码路径返回值
    ''' <summary>
    ''' 获取枚举的属性绑定
    ''' </summary>
    ''' <param name="EnumType">枚举</param>
    ''' <param name="VEnumValue">枚举值</param>
    ''' <param name="AttarType">枚举特性值</param>
    ''' <returns></returns>
    Public Shared Function GetValueAttrObj(ByVal EnumType As Type, ByVal VEnumValue As Object, ByVal AttarType As Type)
#Enable Warning BC42105 ' 函数无法针对所有代码路径返回值
#Enable Warning BC42105 ' 函数无法针对所有代码路径返回值
#Enable Warning BC42105 ' 函数无法针对所有代码路径返回值
        ' For each member name, the member matches either by name (string input) or by comparing
        ' its value from GetValue with VEnumValue. A Nothing VEnumValue throws at GetType.
        For Each VTorP In [Enum].GetNames(EnumType)
            If (VEnumValue.GetType = GetType(String)) Then
                If VTorP <> VEnumValue Then
                    Continue For
                End If
            Else
                ' The late-bound <> compares the member's value with the given object, so passing
                ' the enum member itself, or an equal value, selects it.
                If GetValue(EnumType, VTorP) <> VEnumValue Then
                    Continue For
                End If
            End If

            ' A matching member without the attribute does not end the search; the loop goes on to
            ' later names, so another member with the same value can still supply one.
            If (EnumType.GetField(VTorP).GetCustomAttributes(AttarType, True).Count > 0) Then
                Dim Vobj = EnumType.GetField(VTorP).GetCustomAttributes(AttarType, True)(0)
                Return Vobj
            End If
        Next
        ' No member both matched and carried an attribute of AttarType.
        Return Nothing
    End Function
#Disable Warning BC42105 ' 函数无法针对所有代码路径返回值
    ''' <summary>
    ''' 获取枚举Name
    ''' </summary>
    ''' <param name="VEnumValue">枚举值</param>
    ''' <returns></returns>
    Public Shared Function GetName(ByVal EnumType As Type, ByVal VEnumValue As Object) As String
#Enable Warning BC42105 ' 函数无法针对所有代码路径返回值
        ' Enum.GetName returns Nothing when no member has that value.
        Return System.Enum.GetName(EnumType, VEnumValue)
    End Function

    Public Shared Function GetValues(ByVal EnumType As Type) As Array
        Return System.Enum.GetValues(EnumType)
    End Function
End Class
End Namespace

' Holds the serializable entry types that make up the lists on Module1.MConfig, and the shared
' lookups that decide whether a language, resource file, file-scan entry or piece of text is
' already covered by those lists. Most lookups walk one list in order and return on the first hit,
' so list order decides which entry wins. The Verify/Verfiy forms skip entries whose IsEnabled is
' False and compare ignoring case or by regex. The plain IsExists forms look at every entry
' regardless of IsEnabled, most of them comparing VValue exactly. When a pattern throws, the regex
' lookups switch off the entry's IsRegex or a config flag, so the shared configuration changes for
' later calls.
Imports System.IO
Imports System.Text.RegularExpressions
Imports MultiLangDll

Public Class BaseAssData

#Region "BuildLangAssItem"
    ''' <summary>
    ''' Entry of BuildLangAssList. The verify lookups search VLang ignoring case and hand back
    ''' VValue as the display name through DisplayName.
    ''' </summary>
    <Serializable>
    Public Class BuildLangAssItem

        ''' <summary>
        ''' Entries set to False are skipped by the Verify lookups but still counted by the plain
        ''' IsExists lookups.
        ''' </summary>
        Public Property IsEnabled As Boolean = True '是否启用
        Public Property VValue As String = String.Empty
        Public Property VLang As String = String.Empty
        Public Sub New()

        End Sub

        Public Sub New(VValue As String)
            Me.VValue = VValue
        End Sub
    End Class

#End Region

#Region "ThLangAssItem"
    ''' <summary>
    ''' Entry of ThLangAssList, shaped like BuildLangAssItem. ThLangVerifyAssItemIsExists matches on
    ''' VLang and returns VValue; ThLangAssItemIsExists matches VValue exactly.
    ''' </summary>
    <Serializable>
    Public Class ThLangAssItem

        Public Property IsEnabled As Boolean = True '是否启用
        Public Property VValue As String = String.Empty
        Public Property VLang As String = String.Empty
        Public Sub New()
        End Sub

        Public Sub New(VValue As String)
            Me.VValue = VValue
        End Sub
    End Class

#End Region


#Region "BuildResxAssItem"
    ''' <summary>
    ''' Entry of BuildResxAssList. Only VValue is compared: ignoring case in
    ''' BuildResxVerifyAssItemIsExists and exactly in BuildResxAssItemIsExists.
    ''' </summary>
    <Serializable>
    Public Class BuildResxAssItem

        Public Property IsEnabled As Boolean = True '是否启用
        Public Property VValue As String = String.Empty

        Public Sub New()
        End Sub

        Public Sub New(VValue As String)
            Me.VValue = VValue
        End Sub
    End Class

#End Region
#Region "ThResxAssItem"
    ''' <summary>
    ''' Entry of ThResxAssList. Both lookups over it compare VValue ignoring case, and only
    ''' ThVerifyAssItemIsExists honours IsEnabled.
    ''' </summary>
    <Serializable>
    Public Class ThResxAssItem
        Public Property IsEnabled As Boolean = True '是否启用
        Public Property VValue As String = String.Empty
        Public Sub New()
        End Sub

        Public Sub New(VValue As String)
            Me.VValue = VValue
        End Sub
    End Class


#End Region

#Region "ResxAssItem"
    ''' <summary>
    ''' Entry of ResxAssList, compared against resource paths by the ResxAssItemIsExistsVerfiy
    ''' lookups. Unlike ContentAssItem, it has no constructor that takes a value.
    ''' </summary>
    <Serializable>
    Public Class ResxAssItem
        Public Property IsEnabled As Boolean = True '是否启用
        Public Property VValue As String = String.Empty
        ''' <summary>
        ''' When True, VValue is used as a regex pattern. A pattern that throws during matching
        ''' resets this to False, and from then on VValue is compared as plain text.
        ''' </summary>
        Public Property IsRegex As Boolean = False
        ''' <summary>
        ''' Selects case-insensitive comparison in both modes: RegexOptions.IgnoreCase for patterns
        ''' and ToLower equality for plain text.
        ''' </summary>
        Public Property IsRegexIg As Boolean = False
        Public Sub New()
        End Sub

    End Class
#End Region

#Region "ContentAssItem"
    ''' <summary>
    ''' Entry of ContentAssList. It has the same matching fields as ResxAssItem and is read by
    ''' ContentAssItemIsExistsVerfiy.
    ''' </summary>
    <Serializable>
    Public Class ContentAssItem
        Public Property IsEnabled As Boolean = True '是否启用
        Public Property VValue As String = String.Empty
        Public Property IsRegex As Boolean = False
        Public Property IsRegexIg As Boolean = False
        Public Sub New()
        End Sub

        Public Sub New(VValue As String)
            Me.VValue = VValue
        End Sub
    End Class


#End Region

#Region "检察配置中是否存在指定的资源"

    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作语言包中是否已经存在语言
    ''' </summary>
    ''' <param name="VLang"></param>
    ''' <returns></returns>
    Public Shared Function BuildLangVerifyAssItemIsExists(VLang As String) As Boolean
        ' The display name found is written to a throwaway local, so only the Boolean reaches the
        ' caller.
        Dim DisplayName = String.Empty
        Return BuildLangVerifyAssItemIsExists(VLang, DisplayName)
    End Function

    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作语言包中是否已经存在语言
    ''' </summary>
    ''' <param name="VLang"></param>
    ''' <returns></returns>
    Public Shared Function BuildLangVerifyAssItemIsExists(VLang As String, ByRef DisplayName As String) As Boolean
        ' The first enabled entry whose VLang equals the argument ignoring case wins. DisplayName
        ' keeps its incoming value when nothing matches. Example: an entry with VLang "en-US" and
        ' VValue "English" matches "EN-us" and sets DisplayName to "English". A Nothing argument
        ' throws on ToLower, because nothing here catches it.
        For Each item As BaseAssData.BuildLangAssItem In Module1.MConfig.BuildLangAssList
            If item.IsEnabled = False Then
                Continue For
            End If
            If item.VLang.ToLower = VLang.ToLower Then
                DisplayName = item.VValue
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作已翻译的赋值
    ''' </summary>
    ''' <param name="VLang"></param>
    ''' <returns></returns>
    Public Shared Function ThLangVerifyAssItemIsExists(VLang As String) As Boolean
        Dim DisplayName = String.Empty
        Return ThLangVerifyAssItemIsExists(VLang, DisplayName)
    End Function
    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作已翻译的赋值
    ''' </summary>
    ''' <param name="VLang"></param>
    ''' <returns></returns>
    Public Shared Function ThLangVerifyAssItemIsExists(VLang As String, ByRef DisplayName As String) As Boolean
        ' Same rules as BuildLangVerifyAssItemIsExists, applied to ThLangAssList.
        For Each item As BaseAssData.ThLangAssItem In Module1.MConfig.ThLangAssList
            If item.IsEnabled = False Then
                Continue For
            End If
            If item.VLang.ToLower = VLang.ToLower Then
                DisplayName = item.VValue
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作跳过文件判断
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function BuildResxVerifyAssItemIsExists(Content As String) As Boolean

        ' Enabled-only match on VValue, ignoring case. Unlike BuildResxAssItemIsExists, disabled
        ' entries never count here.
        For Each item As BaseAssData.BuildResxAssItem In Module1.MConfig.BuildResxAssList
            If item.IsEnabled = False Then
                Continue For
            End If
            If item.VValue.ToLower = Content.ToLower Then
                Return True

            End If
        Next


        Return False

    End Function

    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作跳过文本，检查配置是否已经完成
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ContentAssItemIsExistsVerfiy(Content As String) As Boolean
        ' Any regex error text is dropped here; the ByRef overload returns it.
        Dim VError As String = String.Empty
        Return ContentAssItemIsExistsVerfiy(Content, VError)
    End Function

    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作跳过文本，检查配置是否已经完成
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ContentAssItemIsExistsVerfiy(Content As String, ByRef VError As String) As Boolean
        ' The outer Try logs any exception not caught per pattern and turns it into False, which
        ' means the text is treated as not configured.
        Try
            Dim IsResult = False
            Dim Item As BaseAssData.ContentAssItem = Nothing
            '配置了正则表达式
            For Each item_forIn In Module1.MConfig.ContentAssList
                ' Disabled entries are passed over. The rest are tried in list order, and the
                ' first match ends the loop, so an earlier entry shadows later ones.
                If item_forIn.IsEnabled = False Then
                    Continue For
                End If
                '判断是否使用了正则表达式
                If item_forIn.IsRegex Then
                    '判断是正则表达式忽略大小写
                    If item_forIn.IsRegexIg Then
                        Try
                            ' Example: VValue "^btn" with IsRegexIg True matches Content
                            ' "BtnSave". IsMatch searches anywhere in the text, so a pattern
                            ' without anchors matches any text that contains it.
                            If Regex.IsMatch(Content, item_forIn.VValue, RegexOptions.IgnoreCase) Then
                                Item = item_forIn
                                IsResult = True
                                Exit For
                            End If
                        Catch ex As Exception
                            ' Turning off IsRegex on the shared entry means later calls compare
                            ' this VValue as literal text instead of retrying the pattern. The
                            ' loop goes on to the next entry, and VError keeps only the last
                            ' failing pattern.
                            item_forIn.IsRegex = False
                            VError = StringExtensions.Mu("表达式有误,自动关闭:") & item_forIn.VValue
                            Mlog.WriteLog(StringExtensions.Mu("表达式有误,自动关闭:"), ex, Qt.Config.TextLog.ShowLogType.Min)
                        End Try

                    Else
                        Try
                            If Regex.IsMatch(Content, item_forIn.VValue) Then
                                Item = item_forIn
                                IsResult = True
                                Exit For

                            End If
                        Catch ex As Exception
                            item_forIn.IsRegex = False
                            VError = StringExtensions.Mu("表达式有误,自动关闭:") & item_forIn.VValue
                            Mlog.WriteLog(StringExtensions.Mu("表达式有误,自动关闭:"), ex, Qt.Config.TextLog.ShowLogType.Min)
                        End Try

                    End If
                Else
                    '判断是否忽略大小写
                    If item_forIn.IsRegexIg Then
                        ' In plain-text mode IsRegexIg still selects case-insensitive equality, so
                        ' "OK" matches "ok" but not "OK!".
                        If item_forIn.VValue.ToLower = Content.ToLower Then
                            Item = item_forIn
                            IsResult = True
                            Exit For
                        End If
                    Else
                        If item_forIn.VValue = Content Then
                            Item = item_forIn
                            IsResult = True
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Item is set only together with IsResult, so Item.VValue is read only in the match
            ' branch.
            If IsResult Then
                Mlog.WriteLog($"是否存在配置:{IsResult}，配置值:{Item.VValue}，检测文本:{Content}", Qt.Config.TextLog.ShowLogType.AllLog)
            Else
                Mlog.WriteLog($"是否存在配置:{IsResult}，检测文本:{Content}", Qt.Config.TextLog.ShowLogType.AllLog)
            End If

            Return IsResult
        Catch ex As Exception
            Mlog.WriteLog($"检查错误", ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 用来获取默认语言资源的输出文件类型 FileScanAssModeEnum.ResxDefaultOutName
    ''' </summary>
    ''' <param name="Mode"></param>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function FileScanAssItemIsExists(Mode As NetConfig.FileScanAssModeEnum, Content As String) As Boolean
        ' Needs both the exact VValue and the given Mode on the same entry. IsEnabled is not
        ' checked, and the comparison is case-sensitive.
        For Each item In Module1.MConfig.FileScanAssList
            If item.VValue = Content And item.Mode = Mode Then
                Return True
            End If
        Next
        Return False
    End Function


#End Region


#Region "赋值操作"
    ''' <summary>
    ''' 通过文本值获取资源配置，用作跳过文件判断
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function BuildResxAssItemIsExists(Content As String) As Boolean


        ' Exact, case-sensitive comparison over all entries, enabled or not. "Foo.resx" does not
        ' match "foo.resx" here, though it does in BuildResxVerifyAssItemIsExists.
        For Each item As BaseAssData.BuildResxAssItem In Module1.MConfig.BuildResxAssList
            If item.VValue = Content Then
                Return True
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' 通过文本值获取资源配置，用作跳过文本
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ContentAssIsExists(Content As String) As Boolean
        ' Exact match on VValue regardless of IsEnabled, IsRegex or IsRegexIg. A pattern entry
        ' counts only when Content equals the pattern text itself.
        For Each item As BaseAssData.ContentAssItem In Module1.MConfig.ContentAssList
            If item.VValue = Content Then
                Return True
            End If
        Next
        Return False
    End Function


    ''' <summary>
    ''' 存在于翻译文件中是直接翻译资源配置
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ThLangAssItemIsExists(Content As String) As Boolean
        ' Compares VValue, the display name, rather than VLang. The comparison is exact and
        ' includes disabled entries.
        For Each item As BaseAssData.ThLangAssItem In Module1.MConfig.ThLangAssList
            If item.VValue = Content Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 存在于翻译文件中是直接翻译资源配置
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ThVerifyAssItemIsExists(Content As String) As Boolean
        ' Only enabled entries are considered, compared ignoring case.
        For Each item As BaseAssData.ThResxAssItem In Module1.MConfig.ThResxAssList
            If item.IsEnabled = False Then
                Continue For
            End If
            If item.VValue.ToLower = Content.ToLower Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 存在于翻译文件中是直接翻译资源配置，不区分是否启用
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ThAssItemIsExists(Content As String) As Boolean
        ' Same comparison as ThVerifyAssItemIsExists, but disabled entries also count.
        For Each item As BaseAssData.ThResxAssItem In Module1.MConfig.ThResxAssList
            If item.VValue.ToLower = Content.ToLower Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region
#Region "默认语言相关"
    ''' <summary>
    ''' 检查默认语言是否匹配
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <param name="VError"></param>
    ''' <returns></returns>
    Public Shared Function ResxSynDefaultLangMatchVerfiy(Content As String, ByRef VError As String) As Boolean
        ' Only a clean non-matching test yields False. A pattern error falls through to the final
        ' Return True, and the outer Catch also returns True.
        Try
            Dim IsResult = False
            Dim Item As BaseAssData.ContentAssItem = Nothing
            '配置了正则表达式
            If Module1.MConfig.ResxSynEnabledDefaultLangMatchCustomRegex = False Then
                Try
                    ' With no custom pattern configured, the pattern comes from
                    ' BaseCommon.GetDefaultLangRegexStr. Matching ignores case.
                    If Regex.IsMatch(Content, BaseCommon.GetDefaultLangRegexStr, RegexOptions.IgnoreCase) Then
                        Return True
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    ' A failing pattern switches off ResxSynEnabledDefaultLangMatch in the shared
                    ' config and falls through to Return True below. VError carries the exception
                    ' message, not the pattern.
                    Module1.MConfig.ResxSynEnabledDefaultLangMatch = False
                    VError = StringExtensions.Mu("表达式有误,自动关闭:") & ex.Message
                    Mlog.WriteLog("表达式有误,自动关闭:", ex, Qt.Config.TextLog.ShowLogType.Min)
                End Try


            Else
                Try
                    ' The custom pattern comes from ResxSynEnabledDefaultLangMatchCustomRegexStr
                    ' and is also matched ignoring case.
                    If Regex.IsMatch(Content, Module1.MConfig.ResxSynEnabledDefaultLangMatchCustomRegexStr, RegexOptions.IgnoreCase) Then
                        Return True
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    ' Same recovery as the built-in branch: ResxSynEnabledDefaultLangMatch is
                    ' switched off and control reaches Return True.
                    Module1.MConfig.ResxSynEnabledDefaultLangMatch = False
                    VError = StringExtensions.Mu("表达式有误,自动关闭:") & ex.Message
                    Mlog.WriteLog("表达式有误,自动关闭:", ex, Qt.Config.TextLog.ShowLogType.Min)
                End Try

            End If

            ' Reached only after a pattern error in either branch.
            Return True
        Catch ex As Exception
            Mlog.WriteLog($"检查错误", ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return True
        End Try
    End Function

#End Region

#Region "构建语言"
    ''' <summary>
    ''' 通过文本值获取配置，用作语言包中是否已经存在语言
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function BuildLangAssItemIsExists(Content As String) As Boolean


        ' Exact comparison on VValue, the display name, over all entries, unlike the VLang-based
        ' verify lookups.
        For Each item As BaseAssData.BuildLangAssItem In Module1.MConfig.BuildLangAssList


            If item.VValue = Content Then
                Return True
            End If
        Next

        Return False

    End Function

#End Region
#Region "资源语言"
    ''' <summary>
    ''' 通过文本值获取资源配置
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ResxAssItemIsExists(Content As String) As Boolean
        ' Exact comparison that ignores IsEnabled and both regex flags.
        For Each item As BaseAssData.ResxAssItem In Module1.MConfig.ResxAssList
            If item.VValue = Content Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作翻译语言包的正则配置添加
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ResxAssItemIsExistsVerfiy(Content As String) As Boolean
        ' The error text is discarded; the ByRef overload returns it.
        Dim VError As String = String.Empty
        Return ResxAssItemIsExistsVerfiy(Content, VError)
    End Function

    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作翻译语言包的正则配置添加
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ResxAssItemIsExistsVerfiy(Content As String, ByRef VError As String) As Boolean
        Try
            ' Strips the project folder so that entries can be written relative to it. Example:
            ' with the config file at C:\proj\app.cfg the prefix is "C:\proj\", so
            ' "C:\proj\Res\Main.resx" becomes "Res\Main.resx". Replace removes the prefix wherever
            ' it occurs and is case-sensitive, so a differently cased prefix stays.
            Content = Content.Replace(System.IO.Path.GetDirectoryName(Module1.MConfig.GetProjectConfigFilePath) + "\", String.Empty)
            Dim IsResult = False
            Dim Item As BaseAssData.ResxAssItem = Nothing
            '配置了正则表达式
            For Each item_forIn In Module1.MConfig.ResxAssList
                ' The matching rules from here on are the same as in ContentAssItemIsExistsVerfiy,
                ' applied to ResxAssList: enabled entries in list order, and the first match wins.
                If item_forIn.IsEnabled = False Then
                    Continue For
                End If
                '判断是否使用了正则表达式
                If item_forIn.IsRegex Then
                    '判断是正则表达式忽略大小写
                    If item_forIn.IsRegexIg Then
                        Try
                            If Regex.IsMatch(Content, item_forIn.VValue, RegexOptions.IgnoreCase) Then
                                Item = item_forIn
                                IsResult = True
                                Exit For
                            End If
                        Catch ex As Exception
                            ' Besides turning the pattern off, this log message includes the
                            ' failing pattern.
                            item_forIn.IsRegex = False
                            VError = StringExtensions.Mu("表达式有误,自动关闭:") & item_forIn.VValue
                            Mlog.WriteLog(StringExtensions.Mu("表达式有误,自动关闭:") + item_forIn.VValue, ex, Qt.Config.TextLog.ShowLogType.Min)
                        End Try

                    Else
                        Try
                            If Regex.IsMatch(Content, item_forIn.VValue) Then
                                Item = item_forIn
                                IsResult = True
                                Exit For

                            End If
                        Catch ex As Exception
                            item_forIn.IsRegex = False
                            VError = StringExtensions.Mu("表达式有误,自动关闭:") & item_forIn.VValue
                            Mlog.WriteLog(StringExtensions.Mu("表达式有误,自动关闭:") + item_forIn.VValue, ex, Qt.Config.TextLog.ShowLogType.Min)
                        End Try

                    End If
                Else
                    '判断是否忽略大小写
                    If item_forIn.IsRegexIg Then
                        If item_forIn.VValue.ToLower = Content.ToLower Then
                            Item = item_forIn
                            IsResult = True
                            Exit For
                        End If
                    Else
                        If item_forIn.VValue = Content Then
                            Item = item_forIn
                            IsResult = True
                            Exit For
                        End If
                    End If
                End If

            Next
            ' Unlike ContentAssItemIsExistsVerfiy, nothing is logged about the match; only the
            ' result is returned.
            Return IsResult
        Catch ex As Exception
            ' Any failure outside the per-pattern checks gives False, including one thrown while
            ' building the folder prefix.
            Mlog.WriteLog($"检查错误", ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作翻译语言包的正则配置添加
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ResxAssItemIsExistsVerfiy_Count(Content As String) As Boolean
        ' Discards the error text, like the other single-argument overloads.
        Dim VError As String = String.Empty
        Return ResxAssItemIsExistsVerfiy_Count(Content, VError)
    End Function
    ''' <summary>
    ''' 通过文本值校验配置中是否已经存在，用作翻译语言包的正则配置添加
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    Public Shared Function ResxAssItemIsExistsVerfiy_Count(Content As String, ByRef VError As String) As Boolean
        ' Matches Content as given, without stripping the project folder prefix that
        ' ResxAssItemIsExistsVerfiy removes. Otherwise the rules and the Boolean result are the
        ' same.
        Try
            Dim IsResult = False
            Dim Item As BaseAssData.ResxAssItem = Nothing
            '配置了正则表达式
            For Each item_forIn In Module1.MConfig.ResxAssList
                If item_forIn.IsEnabled = False Then
                    Continue For
                End If
                '判断是否使用了正则表达式
                If item_forIn.IsRegex Then
                    '判断是正则表达式忽略大小写
                    If item_forIn.IsRegexIg Then
                        Try
                            If Regex.IsMatch(Content, item_forIn.VValue, RegexOptions.IgnoreCase) Then
                                Item = item_forIn
                                IsResult = True
                                Exit For
                            End If
                        Catch ex As Exception
                            ' Turning the pattern off here changes the same ResxAssList entry that
                            ' ResxAssItemIsExistsVerfiy reads. A bad pattern found by either
                            ' lookup therefore becomes literal text for both.
                            item_forIn.IsRegex = False
                            VError = StringExtensions.Mu("表达式有误,自动关闭:") & item_forIn.VValue
                            Mlog.WriteLog(StringExtensions.Mu("表达式有误,自动关闭:") + item_forIn.VValue, ex, Qt.Config.TextLog.ShowLogType.Min)
                        End Try

                    Else
                        Try
                            If Regex.IsMatch(Content, item_forIn.VValue) Then
                                Item = item_forIn
                                IsResult = True
                                Exit For

                            End If
                        Catch ex As Exception
                            item_forIn.IsRegex = False
                            VError = StringExtensions.Mu("表达式有误,自动关闭:") & item_forIn.VValue
                            Mlog.WriteLog(StringExtensions.Mu("表达式有误,自动关闭:") + item_forIn.VValue, ex, Qt.Config.TextLog.ShowLogType.Min)
                        End Try

                    End If
                Else
                    '判断是否忽略大小写
                    If item_forIn.IsRegexIg Then
                        If item_forIn.VValue.ToLower = Content.ToLower Then
                            Item = item_forIn
                            IsResult = True
                            Exit For
                        End If
                    Else
                        If item_forIn.VValue = Content Then
                            Item = item_forIn
                            IsResult = True
                            Exit For
                        End If
                    End If
                End If

            Next
            ' True only when an enabled entry matched. Pattern errors alone never make the result
            ' True.
            Return IsResult
        Catch ex As Exception
            Mlog.WriteLog($"检查错误", ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return False
        End Try
    End Function
#End Region

End Class

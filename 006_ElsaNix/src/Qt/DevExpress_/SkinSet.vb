' Chooses the application's DevExpress skin and saves the choice in the registry value "Skin"
' under Software\<app>\SkinSet. The constructor registers bonus skins, resolves a default index,
' reads the stored index and applies that skin. SetCombox binds a three-item combo whose positions
' match VSkinArray. Picking an item stores the position, applies the skin and restyles MBaseFrom.
' RegRed is the single read path and falls back to DefaultSkinIndex. Every method swallows
' exceptions, so a failure leaves the current skin unchanged.
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.UserSkins
Imports DevExpress.XtraEditors


Imports Microsoft.Win32
Imports MultiLangDll

Namespace QT.DevExpress_


    Public Class SkinSet
        ''' <summary>
        ''' Set only by SetCombox; the selection handler and InitialCombox act on it.
        ''' </summary>
        Private VCombox As ComboBoxEdit = Nothing
        ''' <summary>
        ''' 設定Skin
        ''' </summary>
        ''' <param name="SkinNmaeOrSkinIndex">傳遞Key值或者名字</param>
        ''' <remarks></remarks>
        Public Sub SetSkin(ByVal SkinNmaeOrSkinIndex As String)
            Try

                Dim TempSkinIndex As Integer = 0
                ' A numeric string is used as-is as an index into the full SkinManager list. A
                ' name that matches no skin leaves the index at 0, the first registered skin.
                If Integer.TryParse(SkinNmaeOrSkinIndex, TempSkinIndex) = False Then
                    For i As Integer = 0 To SkinManager.Default.Skins.Count - 1
                        If SkinManager.Default.Skins(i).SkinName = SkinNmaeOrSkinIndex Then
                            TempSkinIndex = i
                            Exit For
                        End If
                    Next
                End If

                ' Later RegRed calls fall back to this skin when the registry holds no value.
                DefaultSkinIndex = TempSkinIndex
                Dim SkinName As String = SkinManager.Default.Skins(TempSkinIndex).SkinName
                ' Stored as the skin's place in VSkinArray, which the combo and SetSkin() read; a
                ' skin outside it keeps its full-list index, which the constructor reads. An index
                ' outside the list throws above and stores nothing.
                RegSet(If(VSkinArray.Contains(SkinName), Array.IndexOf(VSkinArray, SkinName), TempSkinIndex))
                UserLookAndFeel.Default.SetSkinStyle(SkinName)

            Catch EX As Exception

            End Try
        End Sub
        ''' <summary>
        ''' 設定Skin
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub SetSkin()
            Try
                Dim BaseSkinName As String = String.Empty
                ' An index outside VSkinArray's three entries throws, and the skin stays as it
                ' was.
                BaseSkinName = VSkinArray(RegRed())
                UserLookAndFeel.Default.SetSkinStyle(BaseSkinName)
            Catch ex As Exception

            End Try
        End Sub
        Public Sub New(ByVal RegisterAppName As String, Optional ByVal DefaultSkinNameOrSkinIndex As String = "11")
            Try

                AppRegisterName = RegisterAppName

                ' Registering first makes the bonus skins part of SkinManager's list before the
                ' name lookup and indexing below.
                BonusSkins.Register()

                Dim TempSkinIndex As Integer = 0
                If Integer.TryParse(DefaultSkinNameOrSkinIndex, TempSkinIndex) = False Then
                    For i As Integer = 0 To SkinManager.Default.Skins.Count - 1
                        If SkinManager.Default.Skins(i).SkinName = DefaultSkinNameOrSkinIndex Then
                            TempSkinIndex = i
                            Exit For
                        End If
                    Next
                End If

                DefaultSkinIndex = TempSkinIndex
                ' AppRegisterName must already be set, and RegRed on the next line depends on this
                ' path. For example, "MyApp" gives Software\MyApp\SkinSet.
                RegisterPath = "Software\" + AppRegisterName + "\SkinSet"
                ' With nothing stored yet, this returns the DefaultSkinIndex resolved just above.
                Dim TempSkinIndex1 = RegRed()
                ' Here the stored number indexes VSkinArray, as in SetSkin() and the combo. A number
                ' outside it, such as the default, indexes the full SkinManager list.
                Dim BaseSkinName As String
                If TempSkinIndex1 >= 0 AndAlso TempSkinIndex1 < VSkinArray.Length Then
                    BaseSkinName = VSkinArray(TempSkinIndex1)
                Else
                    BaseSkinName = SkinManager.Default.Skins(TempSkinIndex1).SkinName
                End If
                UserLookAndFeel.Default.SetSkinStyle(BaseSkinName)
            Catch ex As Exception

            End Try
        End Sub
        Private RegisterPath As String = String.Empty
        Private AppRegisterName As String = String.Empty
        ''' <summary>
        ''' Field initializers run before the constructor body, so this 10 lasts only if the
        ''' constructor throws before assigning DefaultSkinIndex.
        ''' </summary>
        Private DefaultSkinIndex As Integer = 10
        Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs)

            Try

                ' The flag is False while InitialCombox sets the selection in code, so setup
                ' neither writes the registry nor restyles.
                If InitialCombox_IsUpdate = False Then
                    Exit Sub
                End If

                Dim Vcombo As ComboBoxEdit = CType(sender, ComboBoxEdit)


                ' The combo position is saved and then read back through RegRed, so the applied
                ' skin is whatever the registry now returns.
                RegSet(Vcombo.SelectedIndex)
                UserLookAndFeel.Default.SetSkinStyle(VSkinArray(RegRed()))

                Console.WriteLine(SkinManager.Default.Skins(RegRed()).SkinName)
                MBaseFrom.InitialStyle()

            Catch ex As Exception

            End Try


        End Sub
        ''' <summary>
        ''' The value is stored as text, so Return converts it to Integer by late binding. For
        ''' example, "2" gives 2; a non-numeric value throws and the default is returned.
        ''' </summary>
        Public Function RegRed() As Integer
            Try

                ''讀取註冊表
                Dim TempSkin As Object = Qt.Computer.Registry.GetALLBitRegistryValue(RegisterPath, "Skin")

                If TempSkin IsNot Nothing Then
                    Return TempSkin
                End If

                Return DefaultSkinIndex
            Catch ex As Exception
            End Try
            Return DefaultSkinIndex
        End Function
        Private InitialCombox_IsUpdate As Boolean = True
        Private Sub InitialCombox()
            Try

                VCombox.Properties.Items.Clear()
                VCombox.Properties.Items.Clear()
                ''版本必須要對應
                VCombox.Properties.Items.AddRange(New Object() {"經典".Mu, "脆瓜".Mu, "莫嘉娜".Mu})


                ' With three items, a stored 1 selects item 1. A stored 5 fails the first test,
                ' and DefaultSkinIndex of 10 fails the second, so item 0 is selected.
                Dim Type = RegRed()
                InitialCombox_IsUpdate = False
                If (VCombox.Properties.Items.Count - 1) >= Type Then
                    VCombox.SelectedIndex = Type
                ElseIf (VCombox.Properties.Items.Count - 1) > DefaultSkinIndex Then
                    VCombox.SelectedIndex = DefaultSkinIndex
                Else

                    VCombox.SelectedIndex = 0
                End If
                InitialCombox_IsUpdate = True

            Catch ex As Exception
                ' The flag is restored here as well, so a failed setup does not leave later user
                ' picks ignored.
                InitialCombox_IsUpdate = True
            End Try
        End Sub
        Private Sub RegSet(ByVal Skin As Integer)
            Try
                ' Written as a string value, which is why RegRed converts it back on reading.
                Qt.Computer.Registry.SetALLBitRegistryValue(RegisterPath, "Skin", Skin, RegistryValueKind.String)

            Catch ex As Exception

            End Try
        End Sub
        Public Sub SetCombox(ByRef Combox As ComboBoxEdit)
            ' If a combo is already bound, its old handler is removed first so the handler
            ' runs once per change.
            If IsNothing(VCombox) = False Then
                RemoveHandler VCombox.SelectedIndexChanged, AddressOf ComboBoxEdit1_SelectedIndexChanged
            End If
            ' The handler acts only through VCombox-related state and the sender, so binding must
            ' happen before InitialCombox fills the items.
            AddHandler Combox.SelectedIndexChanged, AddressOf ComboBoxEdit1_SelectedIndexChanged
            VCombox = Combox
            InitialCombox()
        End Sub

        ''' <summary>
        ''' Order matters: combo item N and a stored index N both mean VSkinArray(N).
        ''' </summary>
        Private VSkinArray() As String = New String() {"Summer 2008", "The Asphalt World", "Blue"}
        ''' <summary>
        ''' No return type is declared, so callers receive Object. The result is the stored skin's
        ''' name, or an empty string when the index falls outside VSkinArray.
        ''' </summary>
        Public Function GetSetSkinName()
            Try
                Dim BaseSkinName As String = String.Empty
                BaseSkinName = VSkinArray(RegRed())
                Return (BaseSkinName)
            Catch ex As Exception
                Return String.Empty
            End Try
        End Function
    End Class
End Namespace

' Keeps one record per resx file in an XPO-mapped SQLite file, LocationInfo.dat, under the
' language directory's Config folder, holding its namespace, class names and an update token.
' WinLocalItem is the mapped row. Shared GetSession opens a new session on that file each time it
' is called. Shared AddItem and GetItem each open their own session, key rows by the resx path
' relative to the project config directory, and disconnect when done. An instance instead holds
' one session in VSession from construction, batches items in NewList, writes them with Save and
' releases the session with Close, so Close belongs after the last Save. Errors are logged through
' Mlog and not rethrown.
Imports System.IO
Imports DevExpress.Xpo

''' <summary>
''' 路径下的窗体和属性 作用是加快 翻译速度
''' </summary>
Partial Public Class WindowsLocationInfo
    ''' <summary>
    ''' 窗体
    ''' </summary>
    Public Class WinLocalItem
        Inherits XPLiteObject


        Private _Id As Integer = 0 'Auto Increment Property
        <Persistent, Key(True)>
        Public Property Id() As Integer
            Get
                Return _Id
            End Get
            Set(ByVal value As Integer)
                _Id = value
            End Set
        End Property


        Private _IsCustom As Boolean = False
        Public Property IsCustom() As Boolean
            Get
                Return _IsCustom
            End Get
            Set(ByVal value As Boolean)
                _IsCustom = value
            End Set
        End Property


        Private _ResxFilePath As String = String.Empty
        Public Property ResxFilePath() As String
            Get
                Return _ResxFilePath
            End Get
            Set(ByVal value As String)
                _ResxFilePath = value
            End Set
        End Property

        Private _FileNameSpace As String = String.Empty
        Public Property FileNameSpace() As String
            Get
                Return _FileNameSpace
            End Get
            Set(ByVal value As String)
                _FileNameSpace = value
            End Set
        End Property


        Private _ClassName As String = String.Empty
        Public Property ClassName() As String
            Get
                Return _ClassName
            End Get
            Set(ByVal value As String)
                _ClassName = value
            End Set
        End Property

        Private _FullClassName As String = String.Empty
        Public Property FullClassName() As String
            Get
                Return _FullClassName
            End Get
            Set(ByVal value As String)
                _FullClassName = value
            End Set
        End Property

        Private _FullClassNameCustom As String = String.Empty
        Public Property FullClassNameCustom() As String
            Get
                Return _FullClassNameCustom
            End Get
            Set(ByVal value As String)
                _FullClassNameCustom = value
            End Set
        End Property

        Private _Description As String = String.Empty
        ''' <summary>
        ''' Stored in a column named "Des" rather than the property name, so renaming the property
        ''' leaves the mapping unchanged.
        ''' </summary>
        <Persistent("Des")>
        Public Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                _Description = value
            End Set
        End Property

        Private _UpdateToke As String = String.Empty
        Public Property UpdateToke() As String
            Get
                Return _UpdateToke
            End Get
            Set(ByVal value As String)
                _UpdateToke = value
            End Set
        End Property

        ''' <summary>
        ''' New items default to the time the object was constructed.
        ''' </summary>
        Private _CreateDate As Date = Now
        Public Property CreateDate() As Date
            Get
                Return _CreateDate
            End Get
            Set(ByVal value As Date)
                _CreateDate = value
            End Set
        End Property

        Private _Vericifong As String = String.Empty
        ''' <summary>
        ''' NonPersistent keeps this value in memory only; it is never written to or read from the
        ''' file.
        ''' </summary>
        <NonPersistent>
        Public Property Vericifong() As String
            Get
                Return _Vericifong
            End Get
            Set(ByVal value As String)
                _Vericifong = value
            End Set
        End Property

        ''' <summary>
        ''' Binds the item to the given session; rows loaded or created by AddItem go through this
        ''' constructor.
        ''' </summary>
        Public Sub New(ByVal session As DevExpress.Xpo.Session)
            MyBase.New(session)
        End Sub
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

    Public VSession As Session
    ''' <summary>
    ''' Each call builds a new data layer and session. Auto-create is off, so the file and its table
    ''' must already exist. On any failure the error is logged and Nothing is returned.
    ''' </summary>
    Public Shared Function GetSession() As Session
        Try
            ' With a language directory of C:\Lang, this opens C:\Lang\Config\LocationInfo.dat,
            ' the same path GetPath returns.
            Dim cnString As String = DB.SQLiteConnectionProvider.GetConnectionString(MConfig.GetLangDirPath & "\Config\" & "LocationInfo.dat")
            Dim cnSession As New Session(XpoDefault.GetDataLayer(cnString, DB.AutoCreateOption.None))
            Return cnSession
        Catch ex As Exception
            Mlog.WriteLog(NameOf(GetSession), ex, Qt.Config.TextLog.ShowLogType.Normal)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' 需要保存的集合
    ''' </summary>
    Public NewList As New List(Of WinLocalItem)
    ''' <summary>
    ''' 更新或者添加窗体
    ''' </summary>
    Public Shared Sub AddItem(ByVal ResxFilePath As String, ByVal FullClassName As String, FileNameSpace As String, ClassName As String, UpdateToke As String)
        Dim newSession As Session = Nothing
        Try
            ' Keys are relative. With the config file at D:\Proj\p.cfg, the resx path
            ' D:\Proj\Forms\Main.resx is stored as Forms\Main.resx. Paths outside that directory
            ' stay unchanged.
            Dim cconfigdirinple As String = Path.GetDirectoryName(MConfig.GetProjectConfigFilePath) & "\"
            Dim Rtime = ResxFilePath.Replace(cconfigdirinple, String.Empty)
            Dim MdbItem As WinLocalItem = Nothing

            newSession = GetSession()

            Dim mCollection = New XPQuery(Of WinLocalItem)(newSession)
            Dim GWinResults As IQueryable(Of WinLocalItem) = From d In mCollection Where d.ResxFilePath = Rtime
            ' Works as an upsert. When several rows share the path, only the first is updated;
            ' otherwise a new row is created.
            If GWinResults.Count > 0 Then
                MdbItem = GWinResults.First()
            Else
                MdbItem = New WinLocalItem(newSession)
            End If

            ' IsCustom, Description and FullClassNameCustom are not assigned here, so on an
            ' existing row they keep their stored values.
            With MdbItem
                .ResxFilePath = Rtime
                .FileNameSpace = FileNameSpace
                .ClassName = ClassName
                .FullClassName = FullClassName
                .UpdateToke = UpdateToke
            End With
            ' The session has no unit of work, so Save writes at once. Disconnect then releases
            ' the file.
            MdbItem.Save()
            newSession.Disconnect()
        Catch ex As Exception
            Mlog.WriteLog(NameOf(AddItem), ex, Qt.Config.TextLog.ShowLogType.Normal)
            ' Cleanup is best effort; a failure while disconnecting is ignored so the logged error
            ' stays the reported one.
            Try
                If Not IsNothing(newSession) Then
                    newSession.Disconnect()
                End If
            Catch ex1 As Exception
            End Try
        End Try
    End Sub


    Sub Save()
        ' With nothing queued, the session is not touched.
        If NewList.Count <= 0 Then Exit Sub
        Try
            ' Measures the save in milliseconds and prints it after the type name.
            Dim t2 As Integer = Environment.TickCount
            ' If construction left VSession as Nothing, the resulting exception lands in the catch
            ' and is only logged. NewList is not cleared, so a later Save writes the same objects
            ' again.
            VSession.Save(NewList)
            System.Console.WriteLine(NameOf(WinLocalItem) + (Environment.TickCount - t2).ToString())
        Catch ex As Exception
            Mlog.WriteLog(NameOf(WindowsLocationInfo), ex, Qt.Config.TextLog.ShowLogType.Normal)
        Finally

        End Try
    End Sub

    Function IsCach(ByVal FullPath As String, ByVal SortFilePath As String) As Boolean

        Return False
    End Function

    ''' <summary>
    ''' Ends the instance session opened in the constructor; errors are logged instead of thrown.
    ''' </summary>
    Sub Close()
        Try
            VSession.Disconnect()
        Catch ex As Exception
            Mlog.WriteLog(NameOf(WinLocalItem), ex, Qt.Config.TextLog.ShowLogType.Normal)
        End Try
    End Sub

    ''' <summary>
    ''' The collection is bound to a fresh session. On failure, GetIniSession runs and the creation
    ''' is tried once more. If that also fails, Nothing is returned.
    ''' </summary>
    Public Shared Function GetColl() As XPCollection(Of WinLocalItem)
        Try
            Dim WsessionDatas As New XPCollection(Of WinLocalItem)(GetSession())
            Return WsessionDatas
        Catch ex As Exception
            Mlog.WriteLog(NameOf(WinLocalItem), ex, Qt.Config.TextLog.ShowLogType.Normal)
            Try
                GetIniSession()
                Dim WsessionDatas As New XPCollection(Of WinLocalItem)(GetSession())
                Return WsessionDatas
            Catch ex2 As Exception
            End Try
            Return Nothing
        End Try
    End Function

    Public Shared Function GetPath() As String
        Return MConfig.GetLangDirPath & "\Config\" & "LocationInfo.dat"
    End Function

    ''' <summary>
    ''' VSession is opened before GetIniSession is called, so the instance session exists whichever
    ''' way that call goes.
    ''' </summary>
    Sub New()
        VSession = GetSession()

        GetIniSession()
    End Sub

    ''' <summary>
    ''' Uses the same relative key as AddItem. It returns the first match, or Nothing when there is
    ''' no match or on error.
    ''' </summary>
    Shared Function GetItem(ByVal ResxFilePath As String) As WinLocalItem
        Dim newSession As Session = Nothing
        Try
            Dim cconfigdirinple As String = Path.GetDirectoryName(MConfig.GetProjectConfigFilePath) & "\"
            Dim Rtime = ResxFilePath.Replace(cconfigdirinple, String.Empty)
            Dim MdbItem As WinLocalItem = Nothing

            newSession = GetSession()

            Dim mCollection = New XPQuery(Of WinLocalItem)(newSession)
            Dim GWinResults As IQueryable(Of WinLocalItem) = From d In mCollection Where d.ResxFilePath = Rtime
            If GWinResults.Count > 0 Then
                MdbItem = GWinResults.First()
                ' Both branches disconnect before returning, so a returned item's session is
                ' already disconnected.
                newSession.Disconnect()
            Else
                newSession.Disconnect()
                Return Nothing
            End If
            Return MdbItem
        Catch ex As Exception
            Mlog.WriteLog(NameOf(GetItem), ex, Qt.Config.TextLog.ShowLogType.Normal)
            Try
                If Not IsNothing(newSession) Then
                    newSession.Disconnect()
                End If
            Catch ex1 As Exception
            End Try
        End Try
        Return Nothing
    End Function
End Class

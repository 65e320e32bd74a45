' Wraps a native update-service library for a .NET caller, sending every call to its 32-bit or
' 64-bit export according to the process's pointer size. Each operation clears ErrCode and ErrStr,
' calls the native function, stores the returned code and asks the library for its text. Any .NET
' exception becomes ERR_EXCEPTION with the exception message. OpenUpdateSrv opens the service and
' then registers a background check through SetBackgroundCheck. When a handler is supplied, the
' library calls back into ResultProc through fnCallBack, which records where the status and
' settings ini files are and raises OnResult. The file-backed properties only see data once such a
' callback has set those paths, and CloseUpdateSrv ends the service.
Imports System.Text
Imports System.Runtime.InteropServices

Public Class UpdateCheck
    'Deskriptoren der Ergebisparameter im CallBack-Ereignis
    Public Delegate Sub evResultProc(nType As Integer, nMode As Integer, strUpdateFolder As String)

    'Delegates, die einen Zeigern auf die Funktionen enthalten
    'Delegaten der Callback-Funktion für asynchrone Updateprüfung bzw. -download
    Public Delegate Sub cbResultProc(nType As Short, nMode As Short, strUpdateFolder As String)
    ''' <summary>
    ''' Bound to ResultProc by the constructor and handed to the native background check; holding it
    ''' in this field keeps the delegate referenced as long as this object is, which a native caller
    ''' of the callback relies on.
    ''' </summary>
    Public fnCallBack As cbResultProc

    'Weitere Konstante
    Public Const RES_SUCCESS   As Integer = &H0       'Erfolg
    ''' <summary>
    ''' Set by HandleException whenever a .NET exception is caught, and ErrStr then carries the
    ''' exception message rather than text from GetErrStr.
    ''' </summary>
    Public Const ERR_EXCEPTION As Integer = &H5A      'Exceptionerroor

    '*** Konstanten ***
    Public Const SRV_UPDATER          As Integer = &H3 'Updater

    '*** ini-Strings ***
    Public Const SECTION_UPDATE     As String = "Update"
    ''' <summary>
    ''' The Update section is read from the status ini file, while AutoUpdate and Prompt are read
    ''' and written in the settings ini file; both paths are filled in by ResultProc.
    ''' </summary>
    Public Const SECTION_AUTOUPDATE As String = "AutoUpdate"
    Public Const SECTION_PROMPT     As String = "Prompt"

    '*** Kommando-Code ***
    Public Const CMD_IMMEDIATELY_BACKGROUND_CHECK As Integer = 1
    ''' <summary>
    ''' Command flags are separate bits and can be combined with Or; for example immediate check Or
    ''' callback-all Or silent gives 1 + 2 + 1024 = 1027.
    ''' </summary>
    Public Const CMD_CALLBACK_ALL_RESULTS         As Integer = 2
    Public Const CMD_SILENT_MODE                  As Integer = 1024
    Public Const CMD_PERMISSION_MODE              As Integer = 2048
    ''' <summary>
    ''' &amp;H1000 is 4096; the parameterless OpenUpdateSrv combines it with the immediate-check bit
    ''' into 4097.
    ''' </summary>
    Public Const CMD_FORCE_TO_TERMINATE           As Integer = &H1000

    '*** Aktions-Code ***
    Public Const ACTION_CHECK_FOR_UPDATE    As Integer = 1
    ''' <summary>
    ''' SetAction passes these codes unchanged as the Flag argument of the native action call.
    ''' </summary>
    Public Const ACTION_DOWNLOAD_UPDATE_FILE As Integer = 2
    Public Const ACTION_EXECUTE_UPDATE_FILE As Integer = 3

    '*** Modus-Code ***
    'Status
    Public Const MODE_INITIALIZE       As Integer = 0 'Initialisierung/Prüfung auf Updates
    ''' <summary>
    ''' Mode values arrive as nMode in ResultProc and OnResult; ResultProc itself only acts on 0,
    ''' the value of MODE_INITIALIZE.
    ''' </summary>
    Public Const MODE_UP_TO_DATE       As Integer = 1
    Public Const MODE_READY_TO_DOWNLOAD As Integer = 2 'Download/Prüfung auf Updates
    Public Const MODE_READY_TO_INSTALL  As Integer = 3 'Setupdatei installieren
    Public Const MODE_FORCE_TO_TERMINATE As Integer = 6 'in weiteren Prozess beendet

    '*** Für Win32-Prozedur-Aufrufe ***
    Private Declare Ansi Function fncOpenUpdateSrv32  Lib "EKC3220" Alias "H33" (ByVal nType As Short, ByVal KeyID As UInteger, ByVal ProgramID As Short) As Short
    Private Declare Ansi Function fncOpenUpdateSrv64  Lib "EKC6420" Alias "H33" (ByVal nType As Short, ByVal KeyID As UInteger, ByVal ProgramID As Short) As Short
    Private Declare Ansi Function fncCloseUpdateSrv32 Lib "EKC3220" Alias "H34" (ByVal nType As Short) As Short
    Private Declare Ansi Function fncCloseUpdateSrv64 Lib "EKC6420" Alias "H34" (ByVal nType As Short) As Short
    Private Declare Ansi Sub fncGetErrStr32  Lib "EKC3220" Alias "H35" (ByVal nType As Short, ByVal nMode As Short, ByVal ErrStrOut As StringBuilder)
    Private Declare Ansi Sub fncGetErrStr64  Lib "EKC6420" Alias "H35" (ByVal nType As Short, ByVal nMode As Short, ByVal ErrStrOut As StringBuilder)
    ''' <summary>
    ''' dwCmd is a UInteger narrowed implicitly to the Short wCmd, so a command value above 32767
    ''' fails conversion and the caller's Catch reports it as ERR_EXCEPTION.
    ''' </summary>
    Private Declare Ansi Function fncSetBackgroundCheck32  Lib "EKC3220" Alias "H37" (ByVal nType As Short, ByVal KeyIDEx1 As UInteger, ByVal Reserved1 As Short, ByVal Reserved2 As Short, ByVal Reserved3 As Short, ByVal Reserved4 As Integer, ByVal wCmd As Short, ByVal CallBack As cbResultProc) As Short
    Private Declare Ansi Function fncSetBackgroundCheck64  Lib "EKC6420" Alias "H37" (ByVal nType As Short, ByVal KeyIDEx1 As UInteger, ByVal Reserved1 As Short, ByVal Reserved2 As Short, ByVal Reserved3 As Short, ByVal Reserved4 As Integer, ByVal wCmd As Short, ByVal CallBack As cbResultProc) As Short
    Private Declare Ansi Function fncSetAction32  Lib "EKC3220" Alias "HFA" (ByVal nType As Short, ByVal KeyIDEx1 As UInteger, ByVal Flag As UInteger) As Short
    Private Declare Ansi Function fncSetAction64  Lib "EKC6420" Alias "HFA" (ByVal nType As Short, ByVal KeyIDEx1 As UInteger, ByVal Flag As UInteger) As Short
    Private Declare Ansi Function fncSetUserID32  Lib "EKC3220" Alias "HFB" (ByVal nType As Short, ByVal KeyIDEx1 As UInteger, ByVal UserID As String, ByVal Flag As Short) As Short
    Private Declare Ansi Function fncSetUserID64  Lib "EKC6420" Alias "HFB" (ByVal nType As Short, ByVal KeyIDEx1 As UInteger, ByVal UserID As String, ByVal Flag As Short) As Short
    Private Declare Ansi Sub fncSetAppPath32 Lib "EKC3220.DLL" Alias "H9A" (ByVal AppPath As String)
    Private Declare Ansi Sub fncSetAppPath64 Lib "EKC6420.DLL" Alias "H9A" (ByVal AppPath As String)
    ''' <summary>
    ''' The kernel32 profile functions back the ini helpers below; lpReturnedString is a
    ''' space-filled String buffer that the call writes the value into.
    ''' </summary>
    Private Declare Ansi Function fncGetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function fncGetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function fncWritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Boolean

    '*** Objektvariablen ***
    'Allgemeine Eigenschaften
    Private m_lKeyID      As UInteger
    ''' <summary>
    ''' KeyID and ProgramID are only used by the service open call, while KeyIDEx1 goes to the
    ''' action, user ID and background-check calls.
    ''' </summary>
    Private m_nProgramID  As Integer
    Private m_lKeyIDEx1   As UInteger
    ''' <summary>
    ''' Protected so a derived class can read it; it only changes in the AppPath setter, after the
    ''' native path call has returned without an exception.
    ''' </summary>
    Protected m_strAppPath As String  'Defaultverzeichnis der Suchdatei

    'Ergebnisparameter
    Private m_nErrCode As Integer
    ''' <summary>
    ''' Together with m_nErrCode this describes only the most recent operation that cleared it
    ''' through InitResProp.
    ''' </summary>
    Private m_strErrStr As String

    ''' <summary>
    ''' Nothing until ResultProc receives mode 0, so the status properties have no file path before
    ''' that callback.
    ''' </summary>
    Private m_strStatusFile As String 'Statusdatei
    ''' <summary>
    ''' Set together with the status file, to Settings.ini one folder above the callback folder.
    ''' </summary>
    Private m_strSettingsFile As String 'Settings-Datei
    ''' <summary>
    ''' Holds the handler registered last so a later SetBackgroundCheck can remove it from
    ''' OnResult.
    ''' </summary>
    Private LastResultProc As evResultProc

    ''' <summary>
    ''' Raised only from ResultProc; SetBackgroundCheck attaches the caller's handler here instead
    ''' of passing it to the native library.
    ''' </summary>
    Public Event OnResult As evResultProc

    ''' <summary>
    ''' Opens with an immediate check and the force-to-terminate flag but registers no callback, so
    ''' ResultProc is not handed to the library by this call.
    ''' </summary>
    Public Function OpenUpdateSrv() As Boolean
        OpenUpdateSrv = OpenUpdateSrv(CMD_FORCE_TO_TERMINATE Or CMD_IMMEDIATELY_BACKGROUND_CHECK)
    End Function
    '*****************************************************************************************
    '機能:   アップデート連携制御を開始する
    '入力:   dwCmd       :コマンド
    '        CMD_CALLBACK_ALL_RESULTS         :すべての処理結果をコールバックするか
    '                                          0=成功時のみ通知
    '                                          1=処理結果をすべてコールバック通知
    '        CMD_IMMEDIATELY_BACKGROUND_CHECK :アップデートチェックを即時実行するか
    '                                          0=初回チェック時まで待機
    '                                          1=即時実行
    '        CMD_SILENT_MODE                  :アップデートサービス通信時画面表示制御
    '                                          0=画面通知する
    '                                          1=画面を通知しない
    '戻り値: True=成功 False=失敗(ErrCode/ErrStrに詳細が返ります)
    Public Function OpenUpdateSrv(ByVal dwCmd As UInteger) As Boolean
        ' Starts as failure so every early exit, including the Catch, reports False.
        OpenUpdateSrv = False
        Try
            'レジストリのプロパティエラー情報を初期化する
            Call InitResProp()
            'アップデートエンジンサーバーへ通知を行う
            If (isProcess64() = True) Then 'Is64BitProcess
                ' m_lKeyID and m_nProgramID must already be set through the constructor or
                ' properties, as they are read only here.
                m_nErrCode = fncOpenUpdateSrv64(SRV_UPDATER, m_lKeyID, m_nProgramID)
            Else
                m_nErrCode = fncOpenUpdateSrv32(SRV_UPDATER, m_lKeyID, m_nProgramID)
            End If
            ' The text is fetched even on success, so ErrStr holds the library's text for code 0
            ' as well.
            m_strErrStr = GetErrStr(m_nErrCode)
            'STEP.1 アップデートサーバーへの通知が成功したら、アップデートタスクの登録を行う
            'STEP.2 タスク登録成功(バックグラウンドチェック中)
            'STEP.3 アップデートファイルのダウンロード処理中
            'STEP.4 ダウンロードされたアップデートファイルのセットアップを開始
            If (m_nErrCode = RES_SUCCESS) Then
                ' Passing Nothing makes SetBackgroundCheck register without a callback; if this
                ' step fails, ErrCode and ErrStr describe the background-check result and the
                ' opened service stays open until CloseUpdateSrv.
                If (SetBackgroundCheck(dwCmd, Nothing) = True) Then
                    OpenUpdateSrv = True
                End If
            End If
        Catch ex As Exception
            'エラー処理
            Call HandleException(ex.Message)
        End Try
    End Function

    '*****************************************************************************************
    '機能:   アップデート連携制御を開始する-VB.Net Event対応
    '入力:   dwCmd       :コマンド
    '        CMD_CALLBACK_ALL_RESULTS         :すべての処理結果をコールバックするか
    '                                          0=成功時のみ通知
    '                                          1=処理結果をすべてコールバック通知
    '        CMD_IMMEDIATELY_BACKGROUND_CHECK :アップデートチェックを即時実行するか
    '                                          0=初回チェック時まで待機
    '                                          1=即時実行
    '        CMD_SILENT_MODE                  :アップデートサービス通信時画面表示制御
    '                                          0=画面通知する
    '                                          1=画面を通知しない
    '        evResultProc     :データ受信処理を行うFunctionプロシージャのアドレスを指定
    '戻り値: True=成功 False=失敗(ErrCode/ErrStrに詳細が返ります)
    Public Function OpenUpdateSrv(ByVal EventProc As evResultProc) As Boolean
        ' Uses 2 Or 1 = 3: all results are reported and the check starts at once, with EventProc
        ' receiving them through OnResult.
        OpenUpdateSrv = OpenUpdateSrv(CMD_CALLBACK_ALL_RESULTS Or CMD_IMMEDIATELY_BACKGROUND_CHECK, EventProc)
    End Function

    ''' <summary>
    ''' Same sequence as the command-only overload, except that EventProc is passed on so
    ''' SetBackgroundCheck can hook it to OnResult.
    ''' </summary>
    Public Function OpenUpdateSrv(ByVal dwCmd As UInteger, ByVal EventProc As evResultProc) As Boolean
        OpenUpdateSrv = False
        Try
            'レジストリのプロパティエラー情報を初期化する
            Call InitResProp()

            'アップデートエンジンサーバーへ通知を行う
            If (isProcess64() = True) Then 'Is64BitProcess
                m_nErrCode = fncOpenUpdateSrv64(SRV_UPDATER, m_lKeyID, m_nProgramID)
            Else
                m_nErrCode = fncOpenUpdateSrv32(SRV_UPDATER, m_lKeyID, m_nProgramID)
            End If
            m_strErrStr = GetErrStr(m_nErrCode)
            'STEP.1 アップデートサーバーへの通知が成功したら、アップデートタスクの登録を行う
            'STEP.2 タスク登録成功(バックグラウンドチェック中)
            'STEP.3 アップデートファイルのダウンロード処理中
            'STEP.4 ダウンロードされたアップデートファイルのセットアップを開始
            If (m_nErrCode = RES_SUCCESS) Then
                ' Reached only after a successful open, so no handler is attached when the service
                ' could not be opened.
                If (SetBackgroundCheck(dwCmd, EventProc) = True) Then
                    OpenUpdateSrv = True
                End If
            End If
        Catch ex As Exception
            'エラー処理
            Call HandleException(ex.Message)
        End Try
    End Function


    '*****************************************************************************************
    '機能:   アップデート連携制御を停止する
    '入力:   なし
    '戻り値: なし
    Public Sub CloseUpdateSrv()
        ' The close call takes only the updater service type, so no key values are needed.
        Try
            'レジストリのプロパティエラー情報を初期化する
            Call InitResProp()

            'バックグラウンドチェックの停止
            If (isProcess64() = True) Then 'Is64BitProcess
                m_nErrCode = fncCloseUpdateSrv64(SRV_UPDATER)
            Else
                m_nErrCode = fncCloseUpdateSrv32(SRV_UPDATER)
            End If
            ' This Sub returns nothing, so callers check ErrCode against RES_SUCCESS to learn
            ' whether the close worked.
            m_strErrStr = GetErrStr(m_nErrCode)
        Catch ex As Exception
            'エラー処理
            Call HandleException(ex.Message)
        End Try
    End Sub


    '*****************************************************************************************
    '機能:   指示されたアクション要求をアップデートエンジンサーバーへ発行する
    '入力:   dwAction       :アクション要求
    '        ACTION_CHECK_FOR_UPDATE     :アップデートの有無を即時確認する
    '        ACTION_DOWNLOAD_UPDATE_FILE :アップデートファイルが入手されていない場合、ダウンロードを
    '                                     開始する。ダウンロード済みの場合何も行わず、結果として
    '                                     READY_TO_INSTALLが返される
    '        ACTION_EXECUTE_UPDATE_FILE  :READY_TO_INSTALL状態の場合、ダウンロード済みのアップ
    '                                     デートファイルのセットアップを開始する。
    '                                     それ以外のタイミングでは何も行われず、何がインストール
    '                                     される訳でも、何かのファイルを起動する訳でもない
    '戻り値: True=成功 False=失敗(ErrCode/ErrStrに詳細が返ります)
    Public Function SetAction(ByVal dwAction As UInteger) As Boolean
        SetAction = False
        Try
            'レジストリのプロパティエラー情報を初期化する
            Call InitResProp()
            ' Uses KeyIDEx1, not KeyID, and passes dwAction through unchanged, so any value, not
            ' only the ACTION constants, reaches the library.
            If (isProcess64() = True) Then 'Is64BitProcess
                m_nErrCode = fncSetAction64(SRV_UPDATER, m_lKeyIDEx1, dwAction)
            Else
                m_nErrCode = fncSetAction32(SRV_UPDATER, m_lKeyIDEx1, dwAction)
            End If
            ' Success is judged only by RES_SUCCESS; any other code gives False with its text in
            ' ErrStr.
            If (m_nErrCode = RES_SUCCESS) Then
                SetAction = True
            End If
            m_strErrStr = GetErrStr(m_nErrCode)
        Catch ex As Exception
            'エラー処理
            Call HandleException(ex.Message)
        End Try
    End Function


    '*****************************************************************************************
    '機能:   ユーザー固有の番号を設定する
    '入力:   strUserID  固有番号
    '       wFlage      予約
    '戻り値: True=成功 False=失敗(ErrCode/ErrStrに詳細が返ります)
    Public Function SetUserID(ByVal strUserID As String, Optional ByVal wFlage As Short = 0) As Boolean
        SetUserID = False
        Try
            'レジストリのプロパティエラー情報を初期化する
            Call InitResProp()
            If (isProcess64() = True) Then 'Is64BitProcess
                ' strUserID is marshalled as an ANSI string, so characters outside the system code
                ' page do not reach the library unchanged.
                m_nErrCode = fncSetUserID64(SRV_UPDATER, m_lKeyIDEx1, strUserID, wFlage)
            Else
                m_nErrCode = fncSetUserID32(SRV_UPDATER, m_lKeyIDEx1, strUserID, wFlage)
            End If
            If (m_nErrCode = RES_SUCCESS) Then
                SetUserID = True
            End If
            m_strErrStr = GetErrStr(m_nErrCode)
        Catch ex As Exception
            'エラー処理
            Call HandleException(ex.Message)
        End Try
    End Function

    '*****************************************************************************************
    '機能:   バックグラウンドアップデートチェックを有効/無効にする
    '入力:   CMD_CALLBACK_ALL_RESULTS         :すべての処理結果をコールバックするか
    '                                          0=成功時のみ通知
    '                                          1=処理結果をすべてコールバック通知
    '        CMD_IMMEDIATELY_BACKGROUND_CHECK :アップデートチェックを即時実行するか
    '                                          0=初回チェック時まで待機
    '                                          1=即時実行
    '        CMD_SILENT_MODE                  :アップデートサービス通信時画面表示制御
    '                                          0=画面通知する
    '                                          1=画面を通知しない

    '戻り値: True=成功 False=失敗(ErrCode/ErrStrに詳細が返ります)
    Public Function SetBackgroundCheck(ByVal dwCmd As UInteger, Optional ByVal EventProc As evResultProc = Nothing) As Boolean
        ' Can also be called on its own after OpenUpdateSrv to change the commands or the handler;
        ' the bookkeeping below keeps at most one handler added by this method on OnResult.
        Try
            'レジストリのプロパティエラー情報を初期化する
            Call InitResProp()

            ' With no handler the library gets a null callback, and any handler attached by an
            ' earlier call stays on OnResult and in LastResultProc.
            If (EventProc Is Nothing = True) Then
                'NULL
                If (isProcess64() = True) Then 'Is64BitProcess
                    m_nErrCode = fncSetBackgroundCheck64(SRV_UPDATER, m_lKeyIDEx1, 0, 0, 0, -5, dwCmd, Nothing)
                Else
                    m_nErrCode = fncSetBackgroundCheck32(SRV_UPDATER, m_lKeyIDEx1, 0, 0, 0, -5, dwCmd, Nothing)
                End If
            Else
                'Callback
                If (LastResultProc Is Nothing = True) Then
                    'Callbackに登録が無ければ登録を追加する
                    LastResultProc = EventProc
                Else
                    '一度OpenUpdateSrvを実行している場合
                    '現在のEventProcを一旦削除する
                    RemoveHandler OnResult, LastResultProc
                    ' Example: calling with handler A and then with B removes A before B is added,
                    ' so OnResult then calls only B; passing A twice still leaves one A.
                    LastResultProc = EventProc
                End If
                'RaiseEventにEventProcを追加する
                AddHandler OnResult, EventProc

                If (isProcess64() = True) Then 'Is64BitProcess
                    ' The library gets fnCallBack, never EventProc itself, and results reach
                    ' EventProc when ResultProc raises OnResult; the handler is attached before
                    ' this call and stays attached even if the call returns an error.
                    m_nErrCode = fncSetBackgroundCheck64(SRV_UPDATER, m_lKeyIDEx1, 0, 0, 0, -5, dwCmd, fnCallBack)
                Else
                    m_nErrCode = fncSetBackgroundCheck32(SRV_UPDATER, m_lKeyIDEx1, 0, 0, 0, -5, dwCmd, fnCallBack)
                End If
            End If

            m_strErrStr = GetErrStr(m_nErrCode)
            If (m_nErrCode = RES_SUCCESS) Then
                SetBackgroundCheck = True
            Else
                SetBackgroundCheck = False
            End If
        Catch ex As Exception
            'エラー処理
            Call HandleException(ex.Message)
            ' Set explicitly because the exception may arrive before either branch above has
            ' assigned the result.
            SetBackgroundCheck = False
        End Try
    End Function

    '*****************************************************************************************
    '機能:   エラーコードに該当するエラーストリングを返す
    '入力:   nErrCode     :検索するエラーコード
    '戻り値: 見つかったエラーストリング
    Public Function GetErrStr(ByVal nErrCode As Integer) As String
        Try
            ' The 128-character StringBuilder is the buffer the library writes the error text
            ' into.
            Dim sbError As New StringBuilder(128)
            If (isProcess64() = True) Then
                Call fncGetErrStr64(SRV_UPDATER, nErrCode, sbError)
            Else
                Call fncGetErrStr32(SRV_UPDATER, nErrCode, sbError)
            End If
            GetErrStr = sbError.ToString()
        Catch ex As Exception
            ' Any exception, for example a library that cannot be loaded, gives an empty text and
            ' leaves ErrCode as the caller stored it.
            GetErrStr = ""
        End Try
    End Function

    '*****************************************************************************************
    '機能: バックグラウンドアップデートチェックオプション使用時のコールバック関数
    '入力  nType        符号付き整数  1 データ 2 フォルダ
    '      nMode        符号付き整数  0:unknown
    '                                 1:データ振り分け
    '                                 2:データファイル更新
    '                                 3:特許情報データ更新
    '                                 4:頭の体操データ更新
    Public Sub ResultProc(ByVal nType As Short, ByVal nMode As Short, ByVal strParameter As String)
        ' OnResult is raised for every mode after this update, so a handler that sees mode 0 can
        ' already read Status and the other file-backed properties.
        If nMode = 0 Then
            m_strStatusFile = strParameter + "\Status.ini"
            m_strSettingsFile = strParameter + "\..\Settings.ini"
        End If

        '上位に通知する
        RaiseEvent OnResult(nType, nMode, strParameter)
    End Sub

    '-------------------------------------------------------------------------------------------'
    'プロパティ                                                                                 '
    '-------------------------------------------------------------------------------------------'

    'エラーストリング:読み込み専用
    Public ReadOnly Property ErrStr() As String
        Get
            ErrStr = m_strErrStr
        End Get
    End Property

    'エラーコード:読み込み専用
    Public ReadOnly Property ErrCode() As Integer
        Get
            ErrCode = m_nErrCode
        End Get
    End Property

    'プログラムコード:読み込み/書き込み
    '補足) KeyIDのプライベートキーを指定する
    '          VB:   x300[プライベートキー]
    '      CodeSAKURA:[CSD2]
    '浮動小住点数以外の数字にてプライベートキーを指定してください
    Public Property ProgramID() As Integer
        Get
            ' Read only by OpenUpdateSrv, so a change takes effect at the next open.
            ProgramID = m_nProgramID
        End Get
        Set(ByVal ProgramID As Integer)
            m_nProgramID = ProgramID
        End Set
    End Property


    'KeyID:読み込み/書き込み
    '補足) シリアル番号を指定してください
    '浮動小住点数以外の数字にてプライベートキーを指定してください
    Public Property KeyID() As UInteger
        Get
            ' Like ProgramID, only the open call reads it, so changing it after OpenUpdateSrv has
            ' no effect until the next open.
            KeyID = m_lKeyID
        End Get
        Set(ByVal KeyID As UInteger)
            m_lKeyID = KeyID
        End Set
    End Property

    'KeyID:読み込み/書き込み
    '浮動小住点数以外の数字にてプライベートキーを指定してください
    '解説) ユーザーからの判別番号を記録する場合に使用する
    'デフォルト値:NULL
    Public Property KeyIDEx1() As UInteger
        Get
            ' Read on each SetAction, SetUserID and SetBackgroundCheck call, so a change applies
            ' to the next of these.
            KeyIDEx1 = m_lKeyIDEx1
        End Get
        Set(ByVal KeyIDEx1 As UInteger)
            m_lKeyIDEx1 = KeyIDEx1
        End Set
    End Property

    'AppPath:読み込み/書き込み
    '解説) デフォルトレジストリ以外のレジストリを使用する場合は必ず設置してください
    '@return(String)アプリケーションパスの値
    '@param(Text)アプリケーションパス書き込み値
    '********************************************************************************
    Public Property AppPath() As String
        Get
            AppPath = m_strAppPath
        End Get
        Set(ByVal AppPath As String)
            ' The native path is set first and the field afterwards, so if the call throws, the
            ' empty Catch discards the exception, AppPath keeps its old value and ErrCode and
            ' ErrStr are not touched.
            Try
                If (isProcess64() = True) Then 'Is64BitProcess
                    Call fncSetAppPath64(AppPath)
                Else
                    Call fncSetAppPath32(AppPath)
                End If
                m_strAppPath = AppPath
            Catch ex As Exception
            End Try
        End Set
    End Property

    '********************************************************************************
    'Get: Status
    '補足) OpenUpdateSrv()を実行した後にアクセスできる。
    '@return(Integer)
    '********************************************************************************
    Public ReadOnly Property Status() As Integer
        Get
            ' Read from the status file on every access with nothing cached, so the value follows
            ' whatever the file currently holds.
            Status = ReadProfileInteger(SECTION_UPDATE, "Status", m_strStatusFile)
        End Get
    End Property

    '********************************************************************************
    'Get: Title
    '補足) OpenUpdateSrv()を実行した後にアクセスできる。
    '@return(String) Update時のタイトル(Version+知恵袋情報)
    '********************************************************************************
    Public ReadOnly Property Title() As String
        Get
            ' Title, VersionStr, ReleaseDateStr, DescriptionURL, DownloadURL and UpdateFile all go
            ' through ReadProfileString, so each is at most 255 characters and empty when its key
            ' is absent.
            Title = ReadProfileString(SECTION_UPDATE, "Title", m_strStatusFile)
        End Get
    End Property

    '********************************************************************************
    'Get: Version
    '補足) OpenUpdateSrv()を実行した後にアクセスできる。
    '@return(String)
    '********************************************************************************
    Public ReadOnly Property VersionStr() As String
        Get
            VersionStr = ReadProfileString(SECTION_UPDATE, "Version", m_strStatusFile)
        End Get
    End Property

    '********************************************************************************
    'Get: ReleaseDate
    '補足) OpenUpdateSrv()を実行した後にアクセスできる。
    '@return(String)
    '********************************************************************************
    Public ReadOnly Property ReleaseDateStr() As String
        Get
            ReleaseDateStr = ReadProfileString(SECTION_UPDATE, "ReleaseDate", m_strStatusFile)
        End Get
    End Property

    '********************************************************************************
    'Get: DescriptonURL
    '補足) OpenUpdateSrv()を実行した後にアクセスできる。
    '@return(String)
    '********************************************************************************
    Public ReadOnly Property DescriptionURL() As String
        Get
            DescriptionURL = ReadProfileString(SECTION_UPDATE, "DescriptionURL", m_strStatusFile)
        End Get
    End Property

    '********************************************************************************
    'Get: DownloadURL
    '補足) OpenUpdateSrv()を実行した後にアクセスできる。
    '@return(String)
    '********************************************************************************
    Public ReadOnly Property DownloadURL() As String
        Get
            DownloadURL = ReadProfileString(SECTION_UPDATE, "DownloadURL", m_strStatusFile)
        End Get
    End Property

    '********************************************************************************
    'Get: DownloadSize
    '補足) OpenUpdateSrv()を実行した後にアクセスできる。
    '@return(Integer)
    '********************************************************************************
    Public ReadOnly Property DownloadSize() As Integer
        Get
            DownloadSize = ReadProfileInteger(SECTION_UPDATE, "DownloadSize", m_strStatusFile)
        End Get
    End Property

    '********************************************************************************
    'Get: UpdateFile
    '補足) OpenUpdateSrv()を実行した後にアクセスできる。
    '@return(String)
    '********************************************************************************
    Public ReadOnly Property UpdateFile() As String
        Get
            UpdateFile = ReadProfileString(SECTION_UPDATE, "UpdateFile", m_strStatusFile)
        End Get
    End Property

    '********************************************************************************
    'Get/Let: DisabledAutoUpdate
    '補足) OpenUpdateSrv()を実行した後にアクセスできる。
    '@return(Boolean)
    '********************************************************************************
    Public Property DisabledAutoUpdate() As Boolean
        Get
            ' Any non-zero Disabled value counts as True.
            DisabledAutoUpdate = ReadProfileBoolean(SECTION_AUTOUPDATE, "Disabled", m_strSettingsFile)
        End Get
        Set(ByVal DisabledAutoUpdate As Boolean)
            ' Writes to the settings file path set by ResultProc, so it depends on a mode 0
            ' callback having arrived.
            Call WriteProfileBoolean(SECTION_AUTOUPDATE, "Disabled", DisabledAutoUpdate, m_strSettingsFile)
        End Set
    End Property

    '********************************************************************************
    'Get/Let: PromptInterval
    '補足) OpenUpdateSrv()を実行した後にアクセスできる。
    '@return(Integer)
    '********************************************************************************
    Public Property PromptInterval() As Integer
        Get
            PromptInterval = ReadProfileInteger(SECTION_PROMPT, "Interval", m_strSettingsFile)
        End Get
        Set(ByVal PromptInterval As Integer)
            ' The integer is stored as decimal text; for example 7 is written as Interval=7.
            Call WriteProfileInteger(SECTION_PROMPT, "Interval", PromptInterval, m_strSettingsFile)
        End Set
    End Property


    'エラー処理
    Private Sub HandleException(ByVal strMessage As String)
        'エラーコードには疑似(Exceptionのエラーを示す)のエラーコードを設定
        m_nErrCode = ERR_EXCEPTION
        m_strErrStr = strMessage
    End Sub

    'プロパティ全体をクリアする
    Private Sub InitProp()
        ' Called only from the constructor, before its arguments are applied.
        m_lKeyID = 0
        m_nProgramID = 0
        m_lKeyIDEx1 = 0
    End Sub

    'エラーのプロパティをクリアする(処理の冒頭で必ず実行)
    Private Sub InitResProp()
        ' OpenUpdateSrv, CloseUpdateSrv, SetAction, SetUserID and SetBackgroundCheck call this
        ' first, so their results never carry over from an earlier call.
        m_nErrCode = 0
        m_strErrStr = ""
    End Sub

    Private Function isProcess64() As Boolean
        ' IntPtr.Size is 8 in a 64-bit process and 4 in a 32-bit one; this choice decides which
        ' native library each call uses.
        If (IntPtr.Size = 8) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function ReadProfileString(ByVal strSectionName As String, ByVal strKeyName As String, ByVal strFileName As String) As String
        'update file information
        Dim strValue As String = Space(256)
        Dim intResult As Integer
        Dim strDef As String = ""

        intResult = fncGetPrivateProfileString(strSectionName, strKeyName, strDef, strValue, strValue.Length, strFileName)

        ' The result counts the characters copied without the terminator; example: Version=1.2
        ' returns 3 and Substring(0, 3) gives 1.2 without the padding.
        If (intResult > 0) Then
            Return strValue.Substring(0, intResult)
        Else
            Return ""
        End If
    End Function

    Private Function ReadProfileInteger(ByVal strSectionName As String, ByVal strKeyName As String, ByVal strFileName As String) As Integer
        'update file information
        ' A missing key, a missing file or a non-numeric value all give the default 0.
        Return fncGetPrivateProfileInt(strSectionName, strKeyName, 0, strFileName)
    End Function

    Private Function ReadProfileBoolean(ByVal strSectionName As String, ByVal strKeyName As String, ByVal strFileName As String) As Boolean
        'update file information
        Dim intResult As Integer
        Dim blnResult As Boolean

        ' Example: Disabled=2 gives True, while Disabled=0 or an absent key gives False.
        intResult = fncGetPrivateProfileInt(strSectionName, strKeyName, 0, strFileName)
        If (intResult = 0) Then
            blnResult = False
        Else
            blnResult = True
        End If
        Return blnResult
    End Function

    Private Function WriteProfileString(ByVal strSectionName As String, ByVal strKeyName As String, ByVal strString As String, ByVal strFileName As String) As Boolean
        ' Returns the API's success flag, and the text is written as given.
        Return fncWritePrivateProfileString(strSectionName, strKeyName, strString, strFileName)
    End Function

    Private Function WriteProfileInteger(ByVal strSectionName As String, ByVal strKeyName As String, ByVal nValue As Integer, ByVal strFileName As String) As Boolean
        Return fncWritePrivateProfileString(strSectionName, strKeyName, nValue.ToString(), strFileName)
    End Function

    Private Function WriteProfileBoolean(ByVal strSectionName As String, ByVal strKeyName As String, ByVal bValue As Boolean, ByVal strFileName As String) As Boolean
        Dim nValue As Integer
        ' Writes 1 or 0, which ReadProfileBoolean reads back as the same Boolean.
        If (bValue = True) Then
            nValue = 1
        Else
            nValue = 0
        End If
        Return fncWritePrivateProfileString(strSectionName, strKeyName, nValue.ToString(), strFileName)
    End Function

    'コンストラクタ
    Public Sub New(Optional ByVal lKeyID As UInteger = 0, Optional ByVal nProgramID As Int32 = 0, Optional ByVal lKeyIDEx1 As UInteger = 0, Optional ByVal strAppPath As String = "")
        ' Fields are cleared and then set from the arguments, so an object made without arguments
        ' has all three keys at zero.
        Call InitProp()
        Call InitResProp()
        KeyID = lKeyID
        ProgramID = nProgramID
        KeyIDEx1 = lKeyIDEx1
        ' Assigned through the property rather than the field, so the native library is given the
        ' path during construction even when no path argument is passed.
        AppPath = strAppPath
        LastResultProc = Nothing

        ' Binds the callback before any open, so SetBackgroundCheck has a delegate to pass to the
        ' library.
        fnCallBack = AddressOf Me.ResultProc
    End Sub
End Class

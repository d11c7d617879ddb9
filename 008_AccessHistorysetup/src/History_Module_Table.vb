''' <summary>
''' Holds the program's shared state as public module fields that any form or routine can read and
''' write: identity text and message prefixes, registry and folder path fragments, numbered option
''' flags, watcher counters, window and dialog parameters, a set of short-message slots and a named
''' colour table. Field initializers run in declaration order, so the arrays sized from other fields
''' (the short-message slots and the colour arrays) take the sizes those fields hold at that moment.
''' Folder_Friend_Module_Table_Sub_First_Initilaize must run before anything reads the key arrays,
''' the colour table, the date text or the user and host names, since until then those hold Nothing
''' or defaults.
''' </summary>
Module History_Module_Table
#Region " Generic Program Control Data "

    Public dcProgram_Name As String = "Access_History"
    ''' <summary>
    ''' Version and revision are kept as two-digit text; a string comparison orders them like
    ''' numbers only while both sides keep the same width ("02" sorts after "01", but "10" would
    ''' sort before "9").
    ''' </summary>
    Public dcProgram_Version As String = "02"
    Public dcProgram_Revision As String = "00"
    ''' <summary>
    ''' The old version pair uses the same two-digit text form as the current pair ("02"/"00"), so
    ''' the two pairs can be compared field by field.
    ''' </summary>
    Public dcProgram_Old_Version As String = "01"
    Public dcProgram_Old_Revision As String = "01"
    ''' <summary>
    ''' These are the integer counterparts of the version identity, both 1, whereas
    ''' dcProgram_Reg_Key_Version and dcProgram_Reg_Key_Number below start at 0.
    ''' </summary>
    Public dcProgram_key_Version As Integer = 1
    Public dcProgram_key_Number As Integer = 1
    Public dcProgram_Copyright As String = "<Copyright(C) 2021 Sample Works> "
    Public dcProgram_Mail As String = "　　"
    Public dcProgram_Msg_Info As String = "Access_History *I "
    Public dcProgram_Msg_Error As String = "Access_History *E "   '異常メッセージ用
    Public dcProgram_Msg_Wanig As String = "Access_History *W "    '警告メッセージ用
    ''' <summary>
    ''' There is no initializer, so the title is Nothing until assigned; concatenating Nothing with
    ''' &amp; in VB yields empty text rather than an error.
    ''' </summary>
    Public dcProgram_Msg_Title As String

    ''' <summary>
    ''' These three counts are plain Integers that stand apart from the array sizes below (41 and 21
    ''' slots), so changing one does not resize the other.
    ''' </summary>
    Public dtProgram_General_use_Ver As Integer = 21  '「Version」の使われる数
    Public dtProgram_General_use_Reg As Integer = 7   'レジストリー使用
    Public dtProgram_General_use_Lic As Integer = 14   'ライセンスキー
    ''' <summary>
    ''' New String(40) sets an upper bound of 40, which gives 41 slots indexed 0 to 40. The
    ''' first-initialize routine fills every one of them; before it runs, each slot is Nothing.
    ''' </summary>
    Public drProgram_VerKey() As String = New String(40) {}
    ''' <summary>
    ''' The upper bound is 20, so there are 21 slots, indices 0 to 20, all filled during first
    ''' initialization.
    ''' </summary>
    Public drProgram_RegKey() As String = New String(20) {}   'レジストリー保存

    ''' <summary>
    ''' These four subkey paths have no initializer and stay Nothing until assigned.
    ''' </summary>
    Public drProgram_Version_OpenSubKey As String
    Public drProgram_Option_OpenSubKey As String
    Public drProgram_Color_OpenSubKey As String
    Public drProgram_Count_OpenSubKey As String
    ''' <summary>
    ''' The path starts with a backslash and ends in "\Command", the shape of a shell verb's command
    ''' subkey, so it is meant to be appended to a root or class path rather than opened on its own.
    ''' </summary>
    Public drProgram_Command_Directory_OpenSubKey As String = "\Directory\shell\Access_Historyで開く\Command"

#End Region

#Region "プログラム制御"

    ''' <summary>
    ''' This is a relative subkey path with no hive in it; whichever registry root opens it decides
    ''' where the settings live.
    ''' </summary>
    Public dcProgram_Reg_Key As String = "Software\Access_History"
    ''' <summary>
    ''' The registry-side version fields hold "00" and 0 until assigned, distinct from the program's
    ''' own "02" and 1 above.
    ''' </summary>
    Public dcProgram_Reg_Version As String = "00"
    Public dcProgram_Reg_Revision As String = "00"
    Public dcProgram_Reg_Key_Version As Integer = 0
    Public dcProgram_Reg_Key_Number As Integer = 0
    ''' <summary>
    ''' This holds the literal pattern text "yyyymmdd", not a date, until it is assigned; parsing it
    ''' as a date before then would fail.
    ''' </summary>
    Public dcProgram_Reg_Setup_Date As String = "yyyymmdd"
    Public dcProgram_Reg_Mode As String = ""
    ''' <summary>
    ''' This base path has no leading backslash. The command-name and "\Command" fragments below
    ''' each start with one, so appending them in order gives
    ''' "Software\Classes\DesktopBackground\shell\[Access_History]の起動\Command".
    ''' </summary>
    Public dcProgram_Reg_DesktopBackground As String = "Software\Classes\DesktopBackground\shell"     'デスクトップメニュー
    Public dcProgram_Reg_Key_Exe_Command As String = "\[Access_History]の起動"         '各構成するフォルダー
    Public dcProgram_Reg_Key_Sub_Command As String = "\Command"
    ''' <summary>
    ''' The shell, command and shortcut strings have no initializer and are Nothing until assigned.
    ''' </summary>
    Public dcProgram_Reg_Shell As String                 'レジストリーシェル
    Public dcProgram_Reg_Command As String               'レジストリーコマンド
    Public dcProgram_Reg_Shortcut As String
    ''' <summary>
    ''' The name starts with a backslash so it can be appended directly to a folder path, unlike
    ''' dcProgram_Exe_Name below, which carries no separator.
    ''' </summary>
    Public dcProgram_Reg_Exe_Shortcut As String = "\Access_History.exe"

    'ライセンスマスターコード
    Public dcProgram_key_Status As String = ""
    Public dcProgram_Reg_Master As Char = "0"c
    Public dcProgram_Reg_Master_Key As String = "0000000000"
    Public dcProgram_Reg_Key_Count As Integer = 0

    Public dcProgram_Protect_Index_Max_Entry As Integer = 15 '100件でインデックス時に適容量を超えるため、所有機器での転送ファイル数を制限する（暫定）

    Public dcProgram_Test_Mode As Integer = 0
    Public dcProgram_Debag_Mode As Integer = 1
    ''' <summary>
    ''' There is no initializer, so the mode is Nothing, not one of the mode strings named in its
    ''' note, until something assigns it.
    ''' </summary>
    Public dcProgram_Mode As String    '通常動作--MASTER:デバッグ時　--DEBMASTER：デバッグマスター用
#End Region

#Region "実行時間取得"
    ''' <summary>
    ''' The start time is first taken when the module's fields are initialized, then set again by
    ''' the first-initialize routine, so elapsed times count from whichever of the two ran last.
    ''' </summary>
    Public dcProgram_Time_Start As DateTime = DateTime.Now
    Public dcProgram_Time_Now As DateTime
    Public dcProgram_Time_ssss As Integer = 0
    Public dcProgram_Time_Msg As String

#End Region


#Region "Folder"
    Public dcProgram_Folder_Mode As String
    ''' <summary>
    ''' The script and link file names hold the same text; neither has a leading backslash, so a
    ''' separator must be added when joining either to a folder.
    ''' </summary>
    Public dcProgram_Script_File As String = "Access_History.lnk"
    Public dcProgram_Lik_File As String = "Access_History.lnk"
    Public dcProgram_Exe_Name As String = "Access_History.exe"
    ''' <summary>
    ''' Both help program names start with a backslash for direct appending to a folder path, the
    ''' opposite convention from dcProgram_Exe_Name just above.
    ''' </summary>
    Public dcProgram_Help_App As String = "\Access_History_Help.exe"
    Public dcProgram_Help_Key As String = "\Access_History_Key_Help.exe"
#End Region

#Region "起動場所　確認"

    '起動場所を確認するために調整　ここから

    Public dcProgram_YyyyMmDd As String
    Public dcProgram_Proc_Date As String       '年月の格納（yyyymm):システムに対して常に最新の情報を引き出す（今月、今年）

    ''' <summary>
    ''' The command text, its length and its four parameter fields have no initializers; the strings
    ''' stay Nothing and the length 0 until assigned, and the length is a separate value that does
    ''' not follow changes to the text by itself.
    ''' </summary>
    Public dcCommand_Cmmand As String            'コマンド文字列(01-"Ins-Distribution_Data_To_Excel ###")
    Public dcCommand_Entry As Integer         'コマンドの文字数
    Public dcCommand_Cmmand_001 As String        '第1パラメータ
    Public dcCommand_Cmmand_002 As String        '第2パラメータ
    Public dcCommand_Cmmand_003 As String        '第3パラメータ
    Public dcCommand_Cmmand_004 As String        '第4パラメータ
    Public dcProgram_User_Name As String         'ユーザーネーム
    Public dcProgram_Host_Name As String         'ホスト名
    ''' <summary>
    ''' The home folder and the full-path folder fields below start as Nothing, while
    ''' dcProgram_Proc_Dir and its neighbours are fixed suffixes suited to joining onto the home
    ''' folder.
    ''' </summary>
    Public dcProgram_Home_Dir As String      '40 フォルダー"",[Shift-JIS(サーバー文字コード)]
    Public dcProgram_Proc_File_Dir As String         'ワーク（Work)フォルダー
    Public dcProgram_Watcher_File_Dir As String         '受信フォルダー
    Public dcProgram_History_File_Dir As String         '履歴（History)フォルダー
    Public dcProgram_Temp_File_Dir As String        '一時作業（Temp)用フォルダー
    Public dcProgram_View_File_Dir As String        '書式（INS_FILE)ファイル用フォルダー
    ''' <summary>
    ''' Each suffix begins with a backslash, so home folder &amp; suffix gives the subfolder path
    ''' without adding a separator; a home folder that already ends in a backslash would produce a
    ''' doubled separator.
    ''' </summary>
    Public dcProgram_Proc_Dir As String = "\Proc"    'ワーク（Work)フォルダー
    Public dcProgram_Watcher_Dir As String = "\Watcher"    '受信フォルダー
    Public dcProgram_History_Dir As String = "\History"    '履歴（History)フォルダー
    Public dcProgram_Temp_Dir As String = "\Temp"   '一時作業（Temp)用フォルダー
    ''' <summary>
    ''' The suffix text is "\Save" even though the field name says View; the string decides which
    ''' folder is used.
    ''' </summary>
    Public dcProgram_View_Dir As String = "\Save"    '書式（INS_FILE)ファイル用フォルダー
#End Region

#Region "起動場所"

    ''' <summary>
    ''' This is evaluated once, at module initialization. Environment.GetFolderPath with
    ''' SpecialFolder.StartMenu returns the current user's Start menu folder, not the Startup
    ''' folder, and it returns an empty string if the folder does not exist.
    ''' </summary>
    Public dcWindows_Start_UP As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.StartMenu)    '起動場所

#End Region

#Region "メニュー　本体"
    Public dtMode_Option_Select_10 As Integer = 0       'モード(MODE_OPTION)
    Public dtMode_Option_Select_11 As Integer = 0       'モード(MODE_OPTION)

    Public dtOption_Form_Top As Integer = 0        'フォーム位置（前段）
    Public dtOption_Form_Left As Integer = 0        'フォーム位置（前段）
    Public dtOption_Disply As Integer = 0      '表示の有無（前段）
    Public dtOption_Image_Size As Integer = 0       'イメージエリアの大きさ
    Public dtOption_Form_Status As String
    Public dtOption_Form_Value As Integer

    ''' <summary>
    ''' The default is the literal text "Nothing", not the VB Nothing value, so IsNothing or a
    ''' comparison with Nothing is False; detecting the unset state means comparing with the string
    ''' "Nothing".
    ''' </summary>
    Public dtOption_Home_Dir As String = "Nothing"      'ホームフォルダー

    ''' <summary>
    ''' The option flags 00 to 99 are separate Integer fields rather than an array, so they cannot
    ''' be looped over by index. Most start at 0; the exceptions are 20, 31 to 33, 39 and 41.
    ''' </summary>
    Public dtOption_Select_00 As Integer = 0            '該当業務001
    Public dtOption_Select_01 As Integer = 0
    Public dtOption_Select_02 As Integer = 0            'データーの挿入
    Public dtOption_Select_03 As Integer = 0
    Public dtOption_Select_04 As Integer = 0            '	PRT（前処理）
    Public dtOption_Select_05 As Integer = 0            '	CRE（前処理）
    Public dtOption_Select_06 As Integer = 0            '	cre1（前処理）
    Public dtOption_Select_07 As Integer = 0            '	mak（前処理）
    Public dtOption_Select_08 As Integer = 0            '	Create-Control-Excel（前処理）
    Public dtOption_Select_09 As Integer = 0

    Public dtOption_Select_10 As Integer = 0            '集計方法[Collection]（前段）
    Public dtOption_Select_11 As Integer = 0            '	 原単位（前処理）

    Public dtOption_Select_12 As Integer = 0            '集計方法[Collection]（前段）
    Public dtOption_Select_13 As Integer = 0            '	直出し（前処理)
    Public dtOption_Select_14 As Integer = 0            '	Day単位集計（前処理)
    Public dtOption_Select_15 As Integer = 0            '	Work単位集計（前処理)
    Public dtOption_Select_16 As Integer = 0            '	Order単位集計（前処理)
    Public dtOption_Select_17 As Integer = 0            '	品名単位集計（前処理)
    Public dtOption_Select_18 As Integer = 0            '	登録分類(作業で区分）（前処理)
    Public dtOption_Select_19 As Integer = 0

    ''' <summary>
    ''' This defaults to 5 rather than 0, unlike the four period sub-options below it.
    ''' </summary>
    Public dtOption_Select_20 As Integer = 5            '集計期間[Period]（前段）
    Public dtOption_Select_21 As Integer = 0            '	1日（前処理）
    Public dtOption_Select_22 As Integer = 0            '	週間（前処理）
    Public dtOption_Select_23 As Integer = 0            '	完成期日順（前処理）
    Public dtOption_Select_24 As Integer = 0            '	作業順[Operation](前処理）

    Public dtOption_Select_25 As Integer = 0            '登録時期[Timing]（前段）
    Public dtOption_Select_26 As Integer = 0            '	毎日（前処理）
    Public dtOption_Select_27 As Integer = 0            '	毎週（前処理）

    Public dtOption_Select_28 As Integer = 0            '出力[Output]（前段）
    Public dtOption_Select_29 As Integer = 0            '	Data|Order|Work|前処理）
    Public dtOption_Select_30 As Integer = 0            '	Operation（前処理）
    ''' <summary>
    ''' Operation-1 to Operation-3 default to 1, while the other output options around them start at
    ''' 0.
    ''' </summary>
    Public dtOption_Select_31 As Integer = 1            '	Operation-1（前処理）
    Public dtOption_Select_32 As Integer = 1            '	Operation-2（前処理）
    Public dtOption_Select_33 As Integer = 1            '	Operation-3（前処理）
    Public dtOption_Select_34 As Integer = 0
    Public dtOption_Select_35 As Integer = 0

    Public dtOption_Select_36 As Integer = 0            '特殊利用方法[Extesion]（前段）
    Public dtOption_Select_37 As Integer = 0            '	Weekly_Order_Entey（前処理）

    Public dtOption_Select_38 As Integer = 0            'データだけを移し換える[Data_only]（前段）
    ''' <summary>
    ''' This defaults to 10 and holds a record count rather than an on/off flag.
    ''' </summary>
    Public dtOption_Select_39 As Integer = 10            'Data-Output:件数（前段）

    Public dtOption_Select_40 As Integer = 0
    ''' <summary>
    ''' This defaults to 1, the only non-zero default among options 40 to 99.
    ''' </summary>
    Public dtOption_Select_41 As Integer = 1
    Public dtOption_Select_42 As Integer = 0
    Public dtOption_Select_43 As Integer = 0

    Public dtOption_Select_44 As Integer = 0

    Public dtOption_Select_45 As Integer = 0
    Public dtOption_Select_46 As Integer = 0
    Public dtOption_Select_47 As Integer = 0
    Public dtOption_Select_48 As Integer = 0
    Public dtOption_Select_49 As Integer = 0
    Public dtOption_Select_50 As Integer = 0
    Public dtOption_Select_51 As Integer = 0
    Public dtOption_Select_52 As Integer = 0
    Public dtOption_Select_53 As Integer = 0
    Public dtOption_Select_54 As Integer = 0
    Public dtOption_Select_55 As Integer = 0
    Public dtOption_Select_56 As Integer = 0
    Public dtOption_Select_57 As Integer = 0
    Public dtOption_Select_58 As Integer = 0
    Public dtOption_Select_59 As Integer = 0
    Public dtOption_Select_60 As Integer = 0
    Public dtOption_Select_61 As Integer = 0
    Public dtOption_Select_62 As Integer = 0
    Public dtOption_Select_63 As Integer = 0
    Public dtOption_Select_64 As Integer = 0
    Public dtOption_Select_65 As Integer = 0
    Public dtOption_Select_66 As Integer = 0
    Public dtOption_Select_67 As Integer = 0
    Public dtOption_Select_68 As Integer = 0

    Public dtOption_Select_69 As Integer = 0
    Public dtOption_Select_70 As Integer = 0
    Public dtOption_Select_71 As Integer = 0
    Public dtOption_Select_72 As Integer = 0
    Public dtOption_Select_73 As Integer = 0
    Public dtOption_Select_74 As Integer = 0
    Public dtOption_Select_75 As Integer = 0
    Public dtOption_Select_76 As Integer = 0
    Public dtOption_Select_77 As Integer = 0
    Public dtOption_Select_78 As Integer = 0
    Public dtOption_Select_79 As Integer = 0
    Public dtOption_Select_80 As Integer = 0
    Public dtOption_Select_81 As Integer = 0
    Public dtOption_Select_82 As Integer = 0
    Public dtOption_Select_83 As Integer = 0
    Public dtOption_Select_84 As Integer = 0
    Public dtOption_Select_85 As Integer = 0
    Public dtOption_Select_86 As Integer = 0
    Public dtOption_Select_87 As Integer = 0
    Public dtOption_Select_88 As Integer = 0
    Public dtOption_Select_89 As Integer = 0
    Public dtOption_Select_90 As Integer = 0
    Public dtOption_Select_91 As Integer = 0
    Public dtOption_Select_92 As Integer = 0
    Public dtOption_Select_93 As Integer = 0
    Public dtOption_Select_94 As Integer = 0
    Public dtOption_Select_95 As Integer = 0
    Public dtOption_Select_96 As Integer = 0
    Public dtOption_Select_97 As Integer = 0
    Public dtOption_Select_98 As Integer = 0
    Public dtOption_Select_99 As Integer = 0

    ''' <summary>
    ''' The date and path fields here start as empty strings, not Nothing, and the counters and file
    ''' numbers start at 0, so Len or a comparison with "" works on them before any assignment.
    ''' </summary>
    Public dtOption_File_Date As String = ""
    Public dtOption_Proc_Count As Integer = 0
    Public dtOption_Proc_Date As String = ""
    Public dtOption_Proc_Time As String = ""
    Public dtOption_Merge_Date As String = ""
    Public dtOption_Merge_Proc_Count As Integer = 0
    Public dtOption_Aggregate_Date As String = ""
    Public dtOption_Aggregate_File_No As Integer = 0
    Public dtOption_Sum_Master_Path As String = ""
    Public dtOption_Sum_Master_Date As String = ""
    Public dtOption_Sum_Master_Date_No As Integer = 0
    Public dtOption_Sum_Master_File_No As Integer = 0
    Public dtOption_Sum_Master_Use_Entry As Integer = 0
    Public dtOption_Old_Master_Date As String = ""
    Public dtOption_Old_Master_File_No As Integer = 0

#End Region

#Region "画面の位置"
    ''' <summary>
    ''' Each instance is one record of a text field plus seventeen Long counters. Because it is a
    ''' Structure (a value type), assigning an instance to another variable copies every counter
    ''' instead of sharing them.
    ''' </summary>
    Public Structure Dummy_Watcher_Data
        Dim Watcher_Data As String
        Dim File_Out As Long
        Dim Changed As Long
        Dim Changed_Out As Long
        Dim Created As Long
        Dim Created_Out As Long
        Dim Deleted As Long
        Dim Deleted_Out As Long
        Dim Renamed As Long
        Dim Renamed_Out As Long
        Dim Data_Input As Long
        Dim Data_Output As Long
        Dim History_Changed As Long
        Dim History_Created As Long
        Dim History_Deleted As Long
        Dim History_Renamed As Long
        Dim Data_Error As Long
        Dim Buff_Skip As Long
    End Structure

    ''' <summary>
    ''' During first initialization dcProgram_Count receives today's date in Watcher_Data.
    ''' dcProgram_Count_Sum has the same layout and starts with every counter at 0 and its text as
    ''' Nothing.
    ''' </summary>
    Public dcProgram_Count As Dummy_Watcher_Data
    Public dcProgram_Count_Sum As Dummy_Watcher_Data

    Public dcWindows_Size_Mode As Integer
    Public dcWindows_Maximized_Height As Integer  '最大化(127)した時の高さ（メニュー実行時)
    Public dcWindows_Maximized_Width As Integer '最大化(127)した時の幅（メニュー実行時)
    Public dcWindows_Max_Height As Integer  '大きさを変える時の高さ（メニュー実行時)
    Public dcWindows_Max_Width As Integer '大きさを変える時の幅（メニュー実行時)
    Public dcWindows_Top As Integer '位置調整 Top（メニュー実行時)
    Public dcWindows_Top_020 As Integer '位置調整 Top（メニュー実行時) 中間のフォーム
    Public dcWindows_Close_Top As Integer '位置調整 Top（メニュー実行時)
    Public dcWindows_Left As Integer  '位置調整 Left（メニュー実行時)
    Public dcWindows_Right As Integer
    Public dcWindows_Height As Integer
    Public dcWindows_Width As Integer  'WidowのWidth
    Public dcWindows_Form As String  'フォーム種別
    Public dcWindows_Request As String  'フォーム種別
#End Region

#Region "メインフォーム"
    ''' <summary>
    ''' The main form's geometry fields are Short, limited to -32768 to 32767; assigning a larger
    ''' Integer to them raises an OverflowException.
    ''' </summary>
    Public dtMain_Form_Top As Short
    Public dtMain_Form_Left As Short
    Public dfMain_Form_Height As Short
    Public dtMain_Form_Width As Short
    ''' <summary>
    ''' The mode starts as "PROC" and the return value as "TERM", the same text dtColor_Form_Status
    ''' starts with.
    ''' </summary>
    Public dtMain_Form_Mode As String = "PROC"
    Public dtMain_Form_Return As String = "TERM"   '戻り値
#End Region

#Region "フォーム　メニュー"
    Public dfMenu_Form_Mode As String
#End Region

#Region "確認画面Data"
    Public dtMsgBox_Msg As String

#End Region

#Region "Msg_Dialog"

    Public dsMsgDialog_Msg As String     'メッセージの内容
    Public dsMsgDialog_Anser As String     '応答　OK:OK|NG:Cancel

#End Region

#Region "Msg_Form"

    Public dtMsgForm_Proc_Mode As String = ""    'フォームの役割
    Public dtMsgForm_Proc_Msg As String    'フォームへ送るメッセージ（処理内容）
    Public dtMsgForm_Proc_Msg_Control As Integer    'フォームの制御（0：表示、1：非表示）

#End Region

#Region "Short_Msg"

    Public dtShort_Mag_Mode As String
    Public dtShort_Mag_Top As Integer    '表示位置
    Public dtShort_Msg_Left As Integer    '表示位置
    Public dtShort_Msg_Width As Integer    '横幅  0の時は全幅
    Public dtShort_Msg_Call_Proc As String    '呼び出し側プロシジャー
    Public dtShort_Mag As String    'メッセージ内容
    Public dtShort_Mag_Time As Integer    '表示時間(ミリ秒)
    Public dtShort_Mag_Wait_Timer As Integer    'タイマーの設定（初期値500）
    Public dtShort_Msg_Loop As Integer    '表示ループ回数
    ''' <summary>
    ''' This is the index of the next message slot in dtShort_Data; it starts at 0, and slots 0 to
    ''' 31 exist.
    ''' </summary>
    Public dtShort_Mag_Entry As Integer = 0       '次に設定するメッセージの位置
    Public dtShort_Wait As Char = "I"c       '処理ステータス（I：待ち　L：ロード中　S：表示処理中）
    ''' <summary>
    ''' The value is read when dtShort_Data is sized, so changing it at run time does not change the
    ''' array's length.
    ''' </summary>
    Public dtShort_Msg_Max_Entry As Integer = 30       '最大値

#End Region

#Region "画面表示"

    ''' <summary>
    ''' Each instance holds one short message to show: a status letter, position and width, the
    ''' text, and the name of the calling procedure.
    ''' </summary>
    Public Structure DUmmy_dtShort

        Dim Status As Char      'ステータス（I：待ち　L：ロード中　S：表示処理中）
        Dim Top As Integer      '表示位置
        Dim Left As Integer     '表示位置
        Dim Width As Integer    '横幅
        Dim Coll_Proc As String   '呼び出し側プロシジャー
        Dim Msg As String       'メッセージ内容

    End Structure

    ''' <summary>
    ''' The array is sized from dtShort_Msg_Max_Entry, which is declared above and is already 30, so
    ''' the upper bound is 30 + 1 = 31 and there are 32 slots, indices 0 to 31. New elements start
    ''' with Status as Chr(0), not "I", and with their strings as Nothing.
    ''' </summary>
    Public dtShort_Data(dtShort_Msg_Max_Entry + 1) As DUmmy_dtShort

#End Region

#Region "色情報"

    Public dtColor_Form_Top As Integer     '位置
    Public dtColor_Form_Left As Integer     '位置
    Public dtColor_Form_Call_Left As Integer     '位置
    Public dtColor_Form_Select_Mode As Integer     '選択モード
    Public dtColor_Form_Return As Integer     '選択モード
    Public dtColor_Form_Color_Title As String     '色見本
    ''' <summary>
    ''' Colour fields without an initializer hold Color.Empty. The separate R, G, B and A Integers
    ''' are independent of the Color value and do not stay in step with it automatically.
    ''' </summary>
    Public dtColor_Form_Input_Back_Color As System.Drawing.Color     '色見本
    Public dtColor_Form_Input_Back_Color_No As Integer     '色No
    Public dtColor_Form_Input_Back_Color_Name As String     '色名称
    Public dtColor_Form_Input_Back_Color_R As Integer     '色-赤
    Public dtColor_Form_Input_Back_Color_G As Integer     '色-緑
    Public dtColor_Form_Input_Back_Color_B As Integer     '色-青
    Public dtColor_Form_Input_Back_Color_A As Integer     '選択色
    Public dtColor_Form_Input_Font_Color_No As Integer     '色No 255.253.252
    Public dtColor_Form_Input_Font_Color_Name As String     '色名称
    Public dtColor_Form_Input_Font_Color As System.Drawing.Color     '色
    Public dtColor_Form_Input_Font_Color_R As Integer     '色-赤
    Public dtColor_Form_Input_Font_Color_G As Integer     '色-緑
    Public dtColor_Form_Input_Font_Color_B As Integer     '色-青
    Public dtColor_Form_Input_Font_Color_A As Integer     '選択色
    Public dtColor_Form_Output_Back_Color As System.Drawing.Color     '色見本
    Public dtColor_Form_Output_Back_Color_No As Integer     '色No
    Public dtColor_Form_Output_Back_Color_Name As String     '色名称
    Public dtColor_Form_Output_Back_Color_R As Integer     '色-赤
    Public dtColor_Form_Output_Back_Color_G As Integer     '色-緑
    Public dtColor_Form_Output_Back_Color_B As Integer     '色-青
    Public dtColor_Form_Output_Back_Color_A As Integer     '選択色
    Public dtColor_Form_Output_Font_Color_No As Integer     '色No
    Public dtColor_Form_Output_Font_Color_Name As String     '色名称
    Public dtColor_Form_Output_Font_Color As System.Drawing.Color     '色
    Public dtColor_Form_Output_Font_Color_R As Integer     '色-赤
    Public dtColor_Form_Output_Font_Color_G As Integer     '色-緑
    Public dtColor_Form_Output_Font_Color_B As Integer     '色-青
    Public dtColor_Form_Output_Font_Color_A As Integer     '選択色
    Public dtColor_Form_Select_ComboBox As Integer     'コンボボックスへの値
    Public dtColor_Form_Select_Back_Color_Status As Integer
    Public dtColor_Form_Select_Back_Color_No As Integer     '色No
    Public dtColor_Form_Select_Back_Color_Name As String     '色名称
    Public dtColor_Form_Select_Back_Color As System.Drawing.Color     '色
    Public dtColor_Form_Select_Back_Color_R As Integer     '色-赤
    Public dtColor_Form_Select_Back_Color_G As Integer     '色-緑
    Public dtColor_Form_Select_Back_Color_B As Integer     '色-青
    Public dtColor_Form_Select_Back_Color_A As Integer     '選択色
    Public dtColor_Form_Select_Font_Color_Status As Integer
    Public dtColor_Form_Select_Font_Color_No As Integer     '色No
    Public dtColor_Form_Select_Font_Color_Name As String     '色名称
    Public dtColor_Form_Select_Font_Color As System.Drawing.Color     '色
    Public dtColor_Form_Select_Font_Color_R As Integer     '色-赤
    Public dtColor_Form_Select_Font_Color_G As Integer     '色-緑
    Public dtColor_Form_Select_Font_Color_B As Integer     '色-青
    Public dtColor_Form_Select_Font_Color_A As Integer     '選択色

#End Region

#Region "ステータス"
    ''' <summary>
    ''' The colour form status starts as "TERM", the same text used as the main form's return value.
    ''' </summary>
    Public dtColor_Form_Status As String = "TERM"
#End Region

#Region "色情報一覧"

    ''' <summary>
    ''' The entry count starts at 0 and is not changed by the first-initialize routine, even though
    ''' that routine fills 134 colours.
    ''' </summary>
    Public dtColor_Entry As Integer = 0       '色の項目数

    ''' <summary>
    ''' This is the highest filled index, not the count: 133 means 134 colours at indices 0 to 133.
    ''' </summary>
    Public dtColor_Max_Entry As Integer = 133      '最大色数

    ''' <summary>
    ''' The upper bound is 133 + 2 = 135, giving 136 slots. Initialization fills 0 to 133, leaving
    ''' slots 134 and 135 as Color.Empty and their names as Nothing.
    ''' </summary>
    Public dtColor() As System.Drawing.Color = New System.Drawing.Color((dtColor_Max_Entry + 2)) {}
    Public dtColor_Name() As String = New String((dtColor_Max_Entry + 2)) {}
#End Region

#Region "メイン5-Initilaize"
    ''' <summary>
    ''' The routine fills the 41 key labels, the 21 registry labels and the 134-entry colour table.
    ''' It then resets the start time, records today's date as yyyyMMdd in dtOption_Proc_Date and in
    ''' the count section, and calls History_Module_Table_Color_First_Initilaize only after all of
    ''' these are set. Finally it builds the Japanese date text with its weekday and reads the user
    ''' and host names. Calling it again refills the same slots with the same values but moves the
    ''' start time forward.
    ''' </summary>
    Public Sub Folder_Friend_Module_Table_Sub_First_Initilaize()
        Dim dcProgram_Denpyo_Date_Work_Day As Integer
        ' Now is captured once here, so the date text and the weekday below come from the same
        ' instant.
        Dim dcProgram_YyyyMmDd_Work = Date.Now

        'ライセンスキー
        drProgram_VerKey(0) = "VER_KEY_00"
        ' Each slot gets a label ending in its own index written with two digits; for example,
        ' slot 7 ends in "07".
        drProgram_VerKey(1) = "VER_KEY_01"
        drProgram_VerKey(2) = "VER_KEY_02"
        drProgram_VerKey(3) = "VER_KEY_03"
        drProgram_VerKey(4) = "VER_KEY_04"
        drProgram_VerKey(5) = "VER_KEY_05"
        drProgram_VerKey(6) = "VER_KEY_06"
        drProgram_VerKey(7) = "VER_KEY_07"
        drProgram_VerKey(8) = "VER_KEY_08"
        drProgram_VerKey(9) = "VER_KEY_09"
        drProgram_VerKey(10) = "VER_KEY_10"
        drProgram_VerKey(11) = "VER_KEY_11"
        drProgram_VerKey(12) = "VER_KEY_12"
        drProgram_VerKey(13) = "VER_KEY_13"
        drProgram_VerKey(14) = "VER_KEY_14"
        drProgram_VerKey(15) = "VER_KEY_15"
        drProgram_VerKey(16) = "VER_KEY_16"
        drProgram_VerKey(17) = "VER_KEY_17"
        drProgram_VerKey(18) = "VER_KEY_18"
        drProgram_VerKey(19) = "VER_KEY_19"
        drProgram_VerKey(20) = "VER_KEY_20"

        'メジャー番号

        drProgram_VerKey(21) = "VER_KEY_21"
        ' The same pattern continues through index 40, the array's upper bound, so no slot is left
        ' as Nothing.
        drProgram_VerKey(22) = "VER_KEY_22"
        drProgram_VerKey(23) = "VER_KEY_23"
        drProgram_VerKey(24) = "VER_KEY_24"
        drProgram_VerKey(25) = "VER_KEY_25"
        drProgram_VerKey(26) = "VER_KEY_26"
        drProgram_VerKey(27) = "VER_KEY_27"
        drProgram_VerKey(28) = "VER_KEY_28"
        drProgram_VerKey(29) = "VER_KEY_29"
        drProgram_VerKey(30) = "VER_KEY_30"

        drProgram_VerKey(31) = "VER_KEY_31"
        drProgram_VerKey(32) = "VER_KEY_32"
        drProgram_VerKey(33) = "VER_KEY_33"
        drProgram_VerKey(34) = "VER_KEY_34"
        drProgram_VerKey(35) = "VER_KEY_35"
        drProgram_VerKey(36) = "VER_KEY_36"
        drProgram_VerKey(37) = "VER_KEY_37"
        drProgram_VerKey(38) = "VER_KEY_38"
        drProgram_VerKey(39) = "VER_KEY_39"
        drProgram_VerKey(40) = "VER_KEY_40"

        'レジストリーキー
        drProgram_RegKey(0) = "REG_KEY_00"
        ' The registry labels follow the same two-digit suffix scheme for indices 0 to 20, filling
        ' the whole array.
        drProgram_RegKey(1) = "REG_KEY_01"
        drProgram_RegKey(2) = "REG_KEY_02"
        drProgram_RegKey(3) = "REG_KEY_03"
        drProgram_RegKey(4) = "REG_KEY_04"
        drProgram_RegKey(5) = "REG_KEY_05"
        drProgram_RegKey(6) = "REG_KEY_06"
        drProgram_RegKey(7) = "REG_KEY_07"
        drProgram_RegKey(8) = "REG_KEY_08"
        drProgram_RegKey(9) = "REG_KEY_09"
        drProgram_RegKey(10) = "REG_KEY_10"
        drProgram_RegKey(11) = "REG_KEY_11"
        drProgram_RegKey(12) = "REG_KEY_12"
        drProgram_RegKey(13) = "REG_KEY_13"
        drProgram_RegKey(14) = "REG_KEY_14"
        drProgram_RegKey(15) = "REG_KEY_15"
        drProgram_RegKey(16) = "REG_KEY_16"
        drProgram_RegKey(17) = "REG_KEY_17"
        drProgram_RegKey(18) = "REG_KEY_18"
        drProgram_RegKey(19) = "REG_KEY_19"
        drProgram_RegKey(20) = "REG_KEY_20"

#Region "色見本"

        ' Each display name starts with the entry's index and a space, so the text before the
        ' first space parses back to the index: "106 Red" gives 106, and dtColor(106) is
        ' Color.Red. The names are typed by hand rather than taken from Color.Name (see indices 51
        ' and 55), so dtColor(i).Name gives the framework name.
        dtColor_Name(0) = "0 AliceBlue"
        dtColor(0) = System.Drawing.Color.AliceBlue    ' 'AliceBlue 240.248.255
        dtColor_Name(1) = "1 AntiqueWhite"
        dtColor(1) = System.Drawing.Color.AntiqueWhite    ' 'AntiqueWhite 250.235.215
        dtColor_Name(2) = "2 Aqua"
        ' Aqua here and Cyan at index 20 have the same RGB, so ToArgb cannot tell them apart; a
        ' search by ARGB value stops at whichever of the two indices it reaches first.
        dtColor(2) = System.Drawing.Color.Aqua    ' 'Aqua  0.255.255
        dtColor_Name(3) = "3 Aquamarine"
        dtColor(3) = System.Drawing.Color.Aquamarine    ' 'Aquamarine 127.255.212
        dtColor_Name(4) = "4 Azure"
        dtColor(4) = System.Drawing.Color.Azure    ' 'Azure 240.255.255
        dtColor_Name(5) = "5 Beige"
        dtColor(5) = System.Drawing.Color.Beige    ' 'Beige  245.245.220
        dtColor_Name(6) = "6 Bisque"
        dtColor(6) = System.Drawing.Color.Bisque    ' 'Bisque  255.228.196
        dtColor_Name(7) = "7 Black"
        dtColor(7) = System.Drawing.Color.Black    ' 'Black  0.0.0
        dtColor_Name(8) = "8 BlanchedAlmond"
        dtColor(8) = System.Drawing.Color.BlanchedAlmond    ' 'BlanchedAlmond  255.235.205
        dtColor_Name(9) = "9 Blue"
        dtColor(9) = System.Drawing.Color.Blue    ' 'Blue  0.0.255
        dtColor_Name(10) = "10 BlueViolet"
        dtColor(10) = System.Drawing.Color.BlueViolet    ' 'BlueViolet  138.43.226
        dtColor_Name(11) = "11 Brown"
        dtColor(11) = System.Drawing.Color.Brown    ' 'Brown  165.42.42
        dtColor_Name(12) = "12 BurlyWood"
        dtColor(12) = System.Drawing.Color.BurlyWood    ' 'BurlyWood  222.184.135
        dtColor_Name(13) = "13 CadetBlue"
        dtColor(13) = System.Drawing.Color.CadetBlue    ' 'CadetBlue  95.158.160
        dtColor_Name(14) = "14 Chartreuse"
        dtColor(14) = System.Drawing.Color.Chartreuse    ' 'Chartreuse  127.255.0
        dtColor_Name(15) = "15 Chocolate"
        dtColor(15) = System.Drawing.Color.Chocolate    ' 'Chocolate  210.105.30
        dtColor_Name(16) = "16 Coral"
        dtColor(16) = System.Drawing.Color.Coral    ' 'Coral  255.127.80
        dtColor_Name(17) = "17 CornflowerBlue"
        dtColor(17) = System.Drawing.Color.CornflowerBlue    ' 'CornflowerBlue  100.149.237
        dtColor_Name(18) = "18 Cornsilk"
        dtColor(18) = System.Drawing.Color.Cornsilk    ' 'Cornsilk  255.248.220
        dtColor_Name(19) = "19 Crimson"
        dtColor(19) = System.Drawing.Color.Crimson    ' 'Crimson  220.20.60
        dtColor_Name(20) = "20 Cyan"
        dtColor(20) = System.Drawing.Color.Cyan    ' 'Cyan  0.255.255
        dtColor_Name(21) = "21 DarkBlue"
        dtColor(21) = System.Drawing.Color.DarkBlue    ' 'DarkBlue  0.0.139
        dtColor_Name(22) = "22 DarkCyan"
        dtColor(22) = System.Drawing.Color.DarkCyan    ' 'DarkCyan  0.139.139
        dtColor_Name(23) = "23 DarkGoldenrod"
        dtColor(23) = System.Drawing.Color.DarkGoldenrod    ' 'DarkGoldenrod  184.134.11
        dtColor_Name(24) = "24 DarkGray"
        dtColor(24) = System.Drawing.Color.DarkGray    ' 'DarkGray  169.169.169
        dtColor_Name(25) = "25 DarkGreen"
        dtColor(25) = System.Drawing.Color.DarkGreen    ' 'DarkGreen  0.100.0
        dtColor_Name(26) = "26 DarkKhaki"
        dtColor(26) = System.Drawing.Color.DarkKhaki    ' 'DarkKhaki  189.183.107
        dtColor_Name(27) = "27 DarkMagenta"
        dtColor(27) = System.Drawing.Color.DarkMagenta    ' 'DarkMagenta  139.0.139
        dtColor_Name(28) = "28 DarkOliveGreen"
        dtColor(28) = System.Drawing.Color.DarkOliveGreen    ' 'DarkOliveGreen  85.107.47
        dtColor_Name(29) = "29 DarkOrange"
        dtColor(29) = System.Drawing.Color.DarkOrange    ' 'DarkOrange  255.140.0
        dtColor_Name(30) = "30 DarkOrchid"
        dtColor(30) = System.Drawing.Color.DarkOrchid    ' 'DarkOrchid  153.50.204
        dtColor_Name(31) = "31 DarkRed"
        dtColor(31) = System.Drawing.Color.DarkRed    ' 'DarkRed  139.0.0
        dtColor_Name(32) = "32 DarkSalmon"
        dtColor(32) = System.Drawing.Color.DarkSalmon    ' 'DarkSalmon  233.150.122
        dtColor_Name(33) = "33 DarkSeaGreen"
        dtColor(33) = System.Drawing.Color.DarkSeaGreen    ' 'DarkSeaGreen  143.188.139
        dtColor_Name(34) = "34 DarkSlateBlue"
        dtColor(34) = System.Drawing.Color.DarkSlateBlue    ' 'DarkSlateBlue  72.61.139
        dtColor_Name(35) = "35 DarkSlateGray"
        dtColor(35) = System.Drawing.Color.DarkSlateGray    ' 'DarkSlateGray  47.79.79
        dtColor_Name(36) = "36 DarkTurquoise"
        dtColor(36) = System.Drawing.Color.DarkTurquoise    ' 'DarkTurquoise  0.206.209
        dtColor_Name(37) = "37 DarkViolet"
        dtColor(37) = System.Drawing.Color.DarkViolet    ' 'DarkViolet  148.0.211
        dtColor_Name(38) = "38 DeepPink"
        dtColor(38) = System.Drawing.Color.DeepPink    ' 'DeepPink  255.20.147
        dtColor_Name(39) = "39 DeepSkyBlue"
        dtColor(39) = System.Drawing.Color.DeepSkyBlue    ' 'DeepSkyBlue  0.191.255
        dtColor_Name(40) = "40 DimGray"
        dtColor(40) = System.Drawing.Color.DimGray    ' 'DimGray  105.105.105
        dtColor_Name(41) = "41 Gold"
        dtColor(41) = System.Drawing.Color.Gold    ' 'Gold  255.215.0
        dtColor_Name(42) = "42 Goldenrod"
        dtColor(42) = System.Drawing.Color.Goldenrod    ' 'Goldenrod  218.165.32
        dtColor_Name(43) = "43 Gray"
        dtColor(43) = System.Drawing.Color.Gray    ' 'Gray  128.128.128
        dtColor_Name(44) = "44 Green"
        dtColor(44) = System.Drawing.Color.Green    ' 'Green  0.128.0
        dtColor_Name(45) = "45 GreenYellow"
        dtColor(45) = System.Drawing.Color.GreenYellow    ' 'GreenYellow  173.255.47
        dtColor_Name(46) = "46 Honeydew"
        dtColor(46) = System.Drawing.Color.Honeydew    ' 'Honeydew  240.255.240
        dtColor_Name(47) = "47 HotPink"
        dtColor(47) = System.Drawing.Color.HotPink    ' 'HotPink  255.105.180
        dtColor_Name(48) = "48 IndianRed"
        dtColor(48) = System.Drawing.Color.IndianRed    ' 'IndianRed  205.92.92
        dtColor_Name(49) = "49 Indigo"
        dtColor(49) = System.Drawing.Color.Indigo    ' 'Indigo  75.0.130
        dtColor_Name(50) = "50 Ivory"
        dtColor(50) = System.Drawing.Color.Ivory    ' 'Ivory  255.255.240
        dtColor_Name(51) = "51 Khakie"
        dtColor(51) = System.Drawing.Color.Khaki    ' Khaki  240.230.140
        dtColor_Name(52) = "52 Lavender"
        dtColor(52) = System.Drawing.Color.Lavender    ' 'Lavender  230.230.250
        dtColor_Name(53) = "53 LavenderBlush"
        dtColor(53) = System.Drawing.Color.LavenderBlush    ' 'LavenderBlush  255.240.245
        dtColor_Name(54) = "54 LawnGreen"
        dtColor(54) = System.Drawing.Color.LawnGreen    ' 'LawnGreen  124.252.0
        dtColor_Name(55) = "55 LemonChiffone"
        dtColor(55) = System.Drawing.Color.LemonChiffon    ' 'LemonChiffon  255.250.205
        dtColor_Name(56) = "56 LightBlue"
        dtColor(56) = System.Drawing.Color.LightBlue    ' 'LightBlue  173.216.230
        dtColor_Name(57) = "57 LightCoral"
        dtColor(57) = System.Drawing.Color.LightCoral    ' 'LightCoral  240.128.128
        dtColor_Name(58) = "58 LightCyan"
        dtColor(58) = System.Drawing.Color.LightCyan    ' 'LightCyan  224.255.255
        dtColor_Name(59) = "59 LightGoldenrodYellow"
        dtColor(59) = System.Drawing.Color.LightGoldenrodYellow    ' 'LightGoldenrodYellow  250.250.210
        dtColor_Name(60) = "60 LightGray"
        dtColor(60) = System.Drawing.Color.LightGray    ' 'LightGray  211.211.211
        dtColor_Name(61) = "61 LightGreen"
        dtColor(61) = System.Drawing.Color.LightGreen    ' 'LightGreen  144.238.144
        dtColor_Name(62) = "62 LightPink"
        dtColor(62) = System.Drawing.Color.LightPink    ' 'LightPink   255.182.193
        dtColor_Name(63) = "63 LightSalmon"
        dtColor(63) = System.Drawing.Color.LightSalmon    ' 'LightSalmon  255.160.122
        dtColor_Name(64) = "64 LightSeaGreen"
        dtColor(64) = System.Drawing.Color.LightSeaGreen    ' 'LightSeaGreen  32.178.170
        dtColor_Name(65) = "65 LightSkyBlue"
        dtColor(65) = System.Drawing.Color.LightSkyBlue    ' 'LightSkyBlue  135.206.250
        dtColor_Name(66) = "66 LightSlateGray"
        dtColor(66) = System.Drawing.Color.LightSlateGray    ' 'LightSlateGray  119.136.153
        dtColor_Name(67) = "67 LightSteelBlue"
        dtColor(67) = System.Drawing.Color.LightSteelBlue    ' 'LightSteelBlue  176.196.222
        dtColor_Name(68) = "68 LightYellow"
        dtColor(68) = System.Drawing.Color.LightYellow    ' 'LightYellow  255.255.224
        dtColor_Name(69) = "69 Lime"
        dtColor(69) = System.Drawing.Color.Lime    ' 'Lime  0.255.0
        dtColor_Name(70) = "70 LimeGreen"
        dtColor(70) = System.Drawing.Color.LimeGreen    ' 'LimeGreen  50.205.50
        dtColor_Name(71) = "71 Linen"
        dtColor(71) = System.Drawing.Color.Linen    ' 'Linen  250.240.230
        dtColor_Name(72) = "72 Magenta"
        dtColor(72) = System.Drawing.Color.Magenta    ' 'Magenta  255.0.255
        dtColor_Name(73) = "73 Maroon"
        dtColor(73) = System.Drawing.Color.Maroon    ' 'Maroon  128.0.0
        dtColor_Name(74) = "74 MediumAquamarine"
        dtColor(74) = System.Drawing.Color.MediumAquamarine    ' 'MediumAquamarine  102.205.170
        dtColor_Name(75) = "75 MediumBlue"
        dtColor(75) = System.Drawing.Color.MediumBlue    ' 'MediumBlue  0.0.205
        dtColor_Name(76) = "76 MediumOrchid"
        dtColor(76) = System.Drawing.Color.MediumOrchid    ' 'MediumOrchid  186.85.211
        dtColor_Name(77) = "77 MediumPurple"
        dtColor(77) = System.Drawing.Color.MediumPurple    ' 'MediumPurple  147.112.219
        dtColor_Name(78) = "78 MediumSeaGreen"
        dtColor(78) = System.Drawing.Color.MediumSeaGreen    ' 'MediumSeaGreen  60.179.113
        dtColor_Name(79) = "79 MediumSlateBlue"
        dtColor(79) = System.Drawing.Color.MediumSlateBlue    ' 'MediumSlateBlue  123.104.238
        dtColor_Name(80) = "80 MediumSpringGreen"
        dtColor(80) = System.Drawing.Color.MediumSpringGreen    ' 'MediumSpringGreen  0.250.154
        dtColor_Name(81) = "81 MediumTurquoise"
        dtColor(81) = System.Drawing.Color.MediumTurquoise    ' 'MediumTurquoise  72.209.204
        dtColor_Name(82) = "82 MediumVioletRed"
        dtColor(82) = System.Drawing.Color.MediumVioletRed    ' 'MediumVioletRed  199.21.133
        dtColor_Name(83) = "83 MidnightBlue"
        dtColor(83) = System.Drawing.Color.MidnightBlue    ' 'MidnightBlue  25.25.112
        dtColor_Name(84) = "84 MintCream"
        dtColor(84) = System.Drawing.Color.MintCream    ' 'MintCream  245.255.250
        dtColor_Name(85) = "85 MistyRose"
        dtColor(85) = System.Drawing.Color.MistyRose    ' 'MistyRose  255.228.225
        dtColor_Name(86) = "86 Moccasin"
        dtColor(86) = System.Drawing.Color.Moccasin    ' 'Moccasin  255.228.181
        dtColor_Name(87) = "87 NavajoWhite"
        dtColor(87) = System.Drawing.Color.NavajoWhite    ' 'NavajoWhite  255.222.173
        dtColor_Name(88) = "88 Navy"
        dtColor(88) = System.Drawing.Color.Navy    ' 'Navy  0.0.128
        dtColor_Name(89) = "89 OldLace"
        dtColor(89) = System.Drawing.Color.OldLace    ' 'OldLace  253.245.230
        dtColor_Name(90) = "90 Olive"
        dtColor(90) = System.Drawing.Color.Olive    ' 'Olive  128.128.0
        dtColor_Name(91) = "91 OliveDrab"
        dtColor(91) = System.Drawing.Color.OliveDrab    ' 'OliveDrab  107.142.35
        dtColor_Name(92) = "92 Orange"
        dtColor(92) = System.Drawing.Color.Orange    ' 'Orange  255.165.0
        dtColor_Name(93) = "93 OrangeRed"
        dtColor(93) = System.Drawing.Color.OrangeRed    ' 'OrangeRed  255.69.0
        dtColor_Name(94) = "94 Orchid"
        dtColor(94) = System.Drawing.Color.Orchid    ' 'Orchid  218.112.214
        dtColor_Name(95) = "95 PaleGoldenrod"
        dtColor(95) = System.Drawing.Color.PaleGoldenrod    ' 'PaleGoldenrod  238.232.170
        dtColor_Name(96) = "96 PaleGreen"
        dtColor(96) = System.Drawing.Color.PaleGreen    ' 'PaleGreen  152.251.152
        dtColor_Name(97) = "97 PaleTurquoise"
        dtColor(97) = System.Drawing.Color.PaleTurquoise    ' 'PaleTurquoise  175.238.238
        dtColor_Name(98) = "98 PaleVioletRed"
        dtColor(98) = System.Drawing.Color.PaleVioletRed    ' 'PaleVioletRed  219.112.147
        dtColor_Name(99) = "99 PapayaWhip"
        dtColor(99) = System.Drawing.Color.PapayaWhip    ' 'PapayaWhip  255.239.213
        dtColor_Name(100) = "100 PeachPuff"
        dtColor(100) = System.Drawing.Color.PeachPuff    ' 'PeachPuff  255.218.185
        dtColor_Name(101) = "101 Peru"
        dtColor(101) = System.Drawing.Color.Peru    ' 'Peru  205.133.63
        dtColor_Name(102) = "102 Pink"
        dtColor(102) = System.Drawing.Color.Pink    ' 'Pink  255.192.203
        dtColor_Name(103) = "103 Plum"
        dtColor(103) = System.Drawing.Color.Plum    ' 'Plum  221.160.221
        dtColor_Name(104) = "104 PowderBlue"
        dtColor(104) = System.Drawing.Color.PowderBlue    ' 'PowderBlue  176.224.230
        dtColor_Name(105) = "105 Purple"
        dtColor(105) = System.Drawing.Color.Purple    ' 'Purple  128.0.128
        dtColor_Name(106) = "106 Red"
        dtColor(106) = System.Drawing.Color.Red    ' 'Red  255.0.0
        dtColor_Name(107) = "107 RosyBrown"
        dtColor(107) = System.Drawing.Color.RosyBrown    ' 'RosyBrown  188.143.143
        dtColor_Name(108) = "108 RoyalBlue"
        dtColor(108) = System.Drawing.Color.RoyalBlue    ' 'RoyalBlue  65.105.225
        dtColor_Name(109) = "109 SaddleBrown"
        dtColor(109) = System.Drawing.Color.SaddleBrown    ' 'SaddleBrown  139.69.19
        dtColor_Name(110) = "110 Salmon"
        dtColor(110) = System.Drawing.Color.Salmon    ' 'Salmon  250.128.114
        dtColor_Name(111) = "111 SandyBrown"
        dtColor(111) = System.Drawing.Color.SandyBrown    ' 'SandyBrown  244.164.96
        dtColor_Name(112) = "112 SeaGreen"
        dtColor(112) = System.Drawing.Color.SeaGreen    ' 'SeaGreen  46.139.87
        dtColor_Name(113) = "113 SeaShell"
        dtColor(113) = System.Drawing.Color.SeaShell    ' 'SeaShell  255.245.238
        dtColor_Name(114) = "114 Sienna"
        dtColor(114) = System.Drawing.Color.Sienna    ' 'Sienna  160.82.45
        dtColor_Name(115) = "115 Silver"
        dtColor(115) = System.Drawing.Color.Silver    ' 'Silver  192.192.192
        dtColor_Name(116) = "116 SkyBlue"
        dtColor(116) = System.Drawing.Color.SkyBlue    ' 'SkyBlue  135.206.235
        dtColor_Name(117) = "117 SlateBlue"
        dtColor(117) = System.Drawing.Color.SlateBlue    ' 'SlateBlue  106.90.205
        dtColor_Name(118) = "118 SlateGray"
        dtColor(118) = System.Drawing.Color.SlateGray    ' 'SlateGray  112.128.144
        dtColor_Name(119) = "119 Snow"
        dtColor(119) = System.Drawing.Color.Snow    ' 'Snow  255.250.250
        dtColor_Name(120) = "120 SpringGreen"
        dtColor(120) = System.Drawing.Color.SpringGreen    ' 'SpringGreen  0.255.127
        dtColor_Name(121) = "121 SteelBlue"
        dtColor(121) = System.Drawing.Color.SteelBlue    ' 'SteelBlue  70.130.180
        dtColor_Name(122) = "122 Tan"
        dtColor(122) = System.Drawing.Color.Tan    ' 'Tan  210.180.140
        dtColor_Name(123) = "123 Teal"
        dtColor(123) = System.Drawing.Color.Teal    ' 'Teal  0.128.128
        dtColor_Name(124) = "124 Thistle"
        dtColor(124) = System.Drawing.Color.Thistle    ' 'Thistle  216.191.216
        dtColor_Name(125) = "125 Tomato"
        dtColor(125) = System.Drawing.Color.Tomato    ' 'Tomato  255.99.71
        dtColor_Name(126) = "126 Transparent"
        ' Transparent has alpha 0. WinForms controls raise an ArgumentException if it is set as
        ' BackColor, unless the control supports transparent back colours.
        dtColor(126) = System.Drawing.Color.Transparent    ' 'Transparent
        dtColor_Name(127) = "127 Turquoise"
        dtColor(127) = System.Drawing.Color.Turquoise    ' 'Turquoise  64.224.208
        dtColor_Name(128) = "128 Violet"
        dtColor(128) = System.Drawing.Color.Violet    ' 'Violet  238.130.238
        dtColor_Name(129) = "129 Wheat"
        dtColor(129) = System.Drawing.Color.Wheat    ' 'Wheat  245.222.179
        dtColor_Name(130) = "130 White"
        dtColor(130) = System.Drawing.Color.White    ' 'White  255.255.255
        dtColor_Name(131) = "131 WhiteSmoke"
        dtColor(131) = System.Drawing.Color.WhiteSmoke    ' 'WhiteSmoke  245.245.245
        dtColor_Name(132) = "132 Yellow"
        dtColor(132) = System.Drawing.Color.Yellow    ' 'yellow  255.255.0
        dtColor_Name(133) = "133 YellowGreen"
        ' This is the last filled index and equals dtColor_Max_Entry. The two spare slots hold at
        ' most two added colours; beyond that, dtColor_Max_Entry must be raised so the arrays are
        ' sized larger.
        dtColor(133) = System.Drawing.Color.YellowGreen    ' 'yellowGreen  154.205.50

#End Region

        ' This resets the start time to the moment initialization runs, overriding the value taken
        ' at module initialization.
        dcProgram_Time_Start = DateTime.Now
        ' Format with "yyyyMMdd" gives eight zero-padded digits; the uppercase MM means month,
        ' while lowercase mm would mean minutes.
        dtOption_Proc_Date = Format(Now(), "yyyyMMdd")
        ' The count section is saved on install before any count has been read: it starts today.
        dcProgram_Count.Watcher_Data = dtOption_Proc_Date

        '色関係の初期化処理
        Call History_Module_Table_Color_First_Initilaize()
        ' Unlike dtOption_Proc_Date, month and day are not zero-padded here: the 5th of March
        ' gives "…年3月5日", and the weekday in full-width parentheses is then appended.
        dcProgram_YyyyMmDd = (Year(dcProgram_YyyyMmDd_Work)) & "年" & Month(dcProgram_YyyyMmDd_Work) & "月" & (DateAndTime.Day(dcProgram_YyyyMmDd_Work)) & "日"

        ' DayOfWeek numbers Sunday as 0 through Saturday as 6, so the seven cases below cover
        ' every value and the Select always appends exactly one weekday.
        dcProgram_Denpyo_Date_Work_Day = dcProgram_YyyyMmDd_Work.DayOfWeek

        Select Case dcProgram_Denpyo_Date_Work_Day
            Case 0 : dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（日）"
            Case 1 : dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（月）"
            Case 2 : dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（火）"
            Case 3 : dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（水）"
            Case 4 : dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（木）"
            Case 5 : dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（金）"
            Case 6 : dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（土）"
        End Select

        ' SystemInformation.UserName gives the logged-on user's name and Dns.GetHostName the local
        ' machine's host name; both are read once, here.
        dcProgram_User_Name = System.Windows.Forms.SystemInformation.UserName
        dcProgram_Host_Name = System.Net.Dns.GetHostName

    End Sub

#End Region

End Module

''' <summary>
''' Holds the program's shared state as Public members that other modules and forms read and write
''' directly: fixed settings, path and file-name fragments, counters, structure layouts and
''' fixed-size tables. Most tables come as a group: a structure type, an array, an entry counter and
''' a maximum. The array's upper bound is usually one above that maximum, and in a few tables it
''' equals it. Field initializers set the starting values when the module is first used. Its only
''' method, History_Module_Table_Sub_First_Initilaize, then runs the color initializer, fills the
''' dtFont width table and records the start time, the processing date, a display date with weekday,
''' and the user and host names.
''' </summary>
Module History_Module_Table

#Region "***** < Variable > ******************************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：初期値設定
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    '***********************************************************************************************************
    '   設定値エリア
    '***********************************************************************************************************

    '-----　メッセージ情報
    Public dcProgram_Msg_Title As String
    ''' <summary>
    ''' None of the message strings has an initializer, so each holds Nothing until other code
    ''' assigns it. Concatenating Nothing with &amp; gives an empty string, but calling a String
    ''' method on it throws.
    ''' </summary>
    Public dcProgram_Msg_User As String
    Public dcProgram_Msg_Version As String

    '-----　プロセス情報
    Public dtProgram_Process As Integer
    ''' <summary>
    ''' The process fields are Integer and start at 0. dtProgram_Point is a System.Drawing.Point
    ''' structure, so it starts at (0, 0) rather than Nothing, and assigning it to another variable
    ''' copies X and Y.
    ''' </summary>
    Public dtProgram_Process_ID As Integer
    Public dtProgram_Point As Point

    '-----　レジストリー SubKey
    Public drProgram_Version_OpenSubKey As String
    ''' <summary>
    ''' The four registry sub-key strings carry no initializer and stay Nothing until code outside
    ''' this module assigns them.
    ''' </summary>
    Public drProgram_Option_OpenSubKey As String
    Public drProgram_Color_OpenSubKey As String
    Public drProgram_Count_OpenSubKey As String

    '-----　実行情報
    Public dcProgram_YyyyMmDd As String
    ''' <summary>
    ''' History_Module_Table_Sub_First_Initilaize fills dcProgram_YyyyMmDd, dcProgram_User_Name and
    ''' dcProgram_Host_Name. The other strings in this group, and dcProgram_Time_Now, keep their
    ''' defaults (Nothing and the zero Date) until assigned elsewhere.
    ''' </summary>
    Public dcProgram_Proc_Date As String
    Public dcProgram_User_Name As String
    Public dcProgram_Host_Name As String
    Public dcProgram_Mode As String
    Public dcProgram_Proc_Form As String
    Public dcProgram_Proc_Private As String
    Public dcProgram_Proc_PrivateSub As String
    Public dcProgram_Time_Now As Date
    Public dcProgram_Time_Msg As String

    '-----　設定固定値 *******
    'プログラム特定
    Public dcProgram_Name As String = "Access_History"
    ''' <summary>
    ''' These are ordinary Public fields, not Const, so any module can overwrite them at run time.
    ''' Version and revision are kept as two-character text, so the leading zero survives: "02"
    ''' stays "02" when concatenated, where a number would print as 2.
    ''' </summary>
    Public dcProgram_Version As String = "02"        'バージョン
    Public dcProgram_Revision As String = "00"        'リビジョン
    Public dcProgram_key_Version As Short = 1           'Key版数
    Public dcProgram_key_Number As Short = 1           'Key番号
    Public dcProgram_Copyright As String = "< Copyright(C) 2022 Sample Works > "  ' copyright
    Public dcProgram_Mail As String = "< mail : support@mail.example >"  'Mail

    'ライセンス
    Public dtProgram_General_use_Ver As Short = 23        '通常版バージョン 
    ''' <summary>
    ''' Each of the three groups holds a version, a revision and a digit count as Short. Nothing in
    ''' this module reads them.
    ''' </summary>
    Public dtProgram_General_use_Reg As Short = 4        '通常版リビジョン 
    Public dtProgram_General_use_Lic As Short = 12       '通常版ライセンス桁数 

    Public dtProgram_Upgrade_use_Ver As Short = 26        '上位版バージョン 
    Public dtProgram_Upgrade_use_Reg As Short = 23        '上位版リビジョン 
    Public dtProgram_Upgrade_use_Lic As Short = 12       '上位版ライセンス桁数

    Public dtProgram_Extended_use_Ver As Short = 7         '拡張版バージョン
    Public dtProgram_Extended_use_Reg As Short = 31        '拡張版リビジョン
    Public dtProgram_Extended_use_Lic As Short = 6         '拡張版ライセンス桁数

    'レジストリー情報
    Public dcProgram_Reg_Key As String = "Software\Access_History"   'レジストリーキー
    ''' <summary>
    ''' The registry defaults are zero values, "00" text and empty strings. Unlike the
    ''' Nothing-valued strings above, the empty ones can have String methods called on them straight
    ''' away.
    ''' </summary>
    Public dcProgram_Reg_Version As String = "00"                   'バージョン
    Public dcProgram_Reg_Revision As String = "00"                  'リビジョン
    Public dcProgram_Reg_Key_Version As Short = 0                      'Key版数
    Public dcProgram_Reg_Key_Number As Short = 0                      'Key番号
    Public dcProgram_Reg_Setup_Date As String = "yyyymmdd"           'インストール日付
    Public dcProgram_Reg_Mode As String = ""                         '起動モード
    Public dcProgram_Folder_Mode As String = ""                         '起動モード
    Public dcProgram_Cooperation_Mode As String = ""                         '起動モード
    Public dcProgram_key_Status As String = ""                         'Key有効情報
    ''' <summary>
    ''' dcProgram_Reg_Master is a Char, so it holds exactly one character, written here as a
    ''' one-character string literal.
    ''' </summary>
    Public dcProgram_Reg_Master As Char = "0"                          'レジストリー管理タイプ
    Public dcProgram_Reg_Master_Key As String = "0000000000"          'レジストリー管理キー
    Public dcProgram_Reg_Key_Count As Short = 0                       'レジストリーKey件数

    'Index :内部記録 :Index数
    Public dcProgram_Protect_Index_Max_Entry As Short = 15  'Index保護用最大件数： 15

    'テストモード ( 101-190以外で、動作する)
    Public dcProgram_Test_Mode As Short = 0          '1 :  稼働確認動作 ( 確認と実行を求める処理)
    '                                0 :  通常動作
    Public dcProgram_Debag_Mode As Short = 1          '1 :  稼働確認動作 ( 確認と実行を求める処理)
    '                                0 :  通常動作


    '--------------------------------------------------------------------------------------------------------
    '   プロセスデータ：時間管理エリア
    '--------------------------------------------------------------------------------------------------------
    Public dcProgram_Proc_Process_Data As String = ""      'プロセスデータの定義

    '-----　時間管理情報

    Public dcProgram_Time_Start As Date = Now              '起動時間
    ''' <summary>
    ''' dcProgram_Time_Start first takes Now when the module's fields are initialized.
    ''' History_Module_Table_Sub_First_Initilaize sets it again, so after that call it holds the
    ''' time of the call rather than the time the module was first used.
    ''' </summary>
    Public dcProgram_Time_ssss As Integer = 0             '四捨五入ミリ秒

    '------------------------------------------------------------------------------------------------------
    '   値設定エリア　(ジョブ リセット処理時の初期化)
    '--------------------------------------------------------------------------------------------------------
    '-----　作業ファイル
    Public dcProgram_Help_Program As String = "\Access_History_Help.exe"
    ''' <summary>
    ''' The help program names start with a backslash, like the directory names below. Joined by
    ''' plain concatenation onto a folder path with no trailing separator, they form a path inside
    ''' that folder. A folder path that already ends in a backslash would get a doubled separator.
    ''' </summary>
    Public dcProgram_Help_Key As String = "\Access_History_Key_Help.exe"
    ''' <summary>
    ''' Each working-directory fragment is a single leading-backslash segment, not a full path. Only
    ''' a joined result such as dcProgram_History_File_Dir can be opened.
    ''' </summary>
    Public dcProgram_Proc_Dir As String = "\Proc"
    Public dcProgram_History_Dir As String = "\History"

    ''' <summary>
    ''' Only the master file name carries an extension. The five save names that follow end in "("
    ''' or "_", so they are stems that need more text, such as a number or a suffix, before they
    ''' form a usable file name.
    ''' </summary>
    Public dcProgram_History_Master_File As String = "History_Master.Master"
    Public dcProgram_History_Master_Save_Folder As String = "Save_Folder("  '履歴 : 合併folder File名
    Public dcProgram_History_Master_Save_File As String = "Save_File("  '履歴 : 合併 File名
    Public dcProgram_History_Master_Save_Extension As String = "Save_Extension("  '履歴 : 合併拡張子File名
    Public dcProgram_History_Master_Save_Master As String = "Save_Master_"  '履歴 : Master File名
    Public dcProgram_History_Master_Save_Sum_Master As String = "Save_Sum_Master_"  '履歴 : Master File名
    ''' <summary>
    ''' The backup number starts at 0 and the backup entry at 1, so code that increments the entry
    ''' before use gives the first backup the index 2.
    ''' </summary>
    Public dcProgram_History_Master_Bk_No As Integer = 0                   '履歴 : Master File名
    Public dcProgram_History_Master_Bk_Entry As Integer = 1                   '履歴 : Master File名

    ''' <summary>
    ''' All three process and access names end with an underscore and have no extension.
    ''' dcProgram_History_Process_File_NO, a Short starting at 0, is the numeric counter kept beside
    ''' them.
    ''' </summary>
    Public dcProgram_History_Process_File As String = "History_Data_Filer_Process_" '履歴 : Write File 名
    Public dcProgram_History_Accesss_Process_File As String = "History_Data_Filer_"         '履歴 : Write File 名
    Public dcProgram_History_Accesss_Count_File As String = "History_Data_Filer_Count_"   '履歴 : Count : 合併File名
    Public dcProgram_History_Process_File_NO As Short = 0                           '履歴 : DATA No.

    ''' <summary>
    ''' Unlike the directory fragments, the .txt file names here have no leading backslash, so code
    ''' joining them to a folder must add the separator itself.
    ''' </summary>
    Public dcProgram_Watcher_Dir As String = "\Watcher"
    Public dcProgram_Icon_File_Name As String = "Access_History_Lnk.txt" 'Icon Data File名

    Public dcProgram_Windows_Kaku_Name As String = "Extension_Windows_Data.txt" 'Windows拡張子登録Data File名
    Public dcProgram_Extension_Data_Name As String = "Extension_Data.txt"       '拡張子登録Data File名

    Public dcProgram_Save_Dir As String = "\Save"

    ''' <summary>
    ''' The log name is a stem ending in "_". dcProgram_Temp_Log_Path and dcProgram_Temp_Log_File
    ''' further down hold the joined results and start as Nothing.
    ''' </summary>
    Public dcProgram_Temp_Dir As String = "\Temp"            '不要ファイル:Directory

    Public dcProgram_Temp_Log_Name As String = "Access_History_Filer_Log_"     'Log : File 名
    '<2020.12.20 Add Start>
    Public dcProgram_Temp_Save_File_Name As String = ""     'Save File名
    '<2020.12.20 Add End>

    Public dcProgram_ReStart_Count As Short = 30                      'タスク初期化時間
    ''' <summary>
    ''' Both restart counters are Short. The first starts at 30 and the check counter at 0, so a
    ''' count-up check comparing the two would need 30 steps to reach the limit.
    ''' </summary>
    Public dcProgram_ReStart_Check_Count As Short = 0                      'タスク初期化時間

    '---- 連携データ
    Public drCooperation_Mode As Char = "N"                      '連携データ処理有無
    ''' <summary>
    ''' The three cooperation data strings hold the literal text "Nothing", not the Visual Basic
    ''' Nothing reference. IsNothing and String.IsNullOrEmpty therefore report them as set, and a
    ''' test for "no data" must compare with the text "Nothing". dtOption_Folder_01 to 03 and
    ''' dtOption_Home_Dir below follow the same convention.
    ''' </summary>
    Public drCooperation_Entry As Short = 0                        '連携データ件数
    Public drCooperation_Data_01 As String = "Nothing"             '連携データ１
    Public drCooperation_Data_02 As String = "Nothing"             '連携データ２
    Public drCooperation_Data_03 As String = "Nothing"             '連携データ３

    '----- シェル情報
    '[コマンド一覧]
    'Fc  ：ロケートモード ( 対象フォルダ変更&File 選択)
    'Op  ：オプションモード ( Option設定)
    'Dp  ：Debag モード
    'Fl  ：ロケートモード ( File選択/fileを開く)
    'Ml  ：ロケートモード ( File移動/2箇所選択 V)
    'N   Index フォルダ選択  (SELECT)

    Public dcCommand_Entry As Short = 0            'Command 件数

    ''' <summary>
    ''' dcCommand_Error starts as the text "Non Error" rather than an empty string. A check for "no
    ''' error" therefore has to compare with that exact text, including its capitalization.
    ''' </summary>
    Public dcCommand_Mode As String = ""                 'Command 処理モード
    Public dcCommand_Error As String = "Non Error"     'Command  Error情報
    Public dcCommand_Cmmand_Path As String = ""          '実行 Command パス

#End Region

#Region "***** < Sub_First_Initilaize > *******************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：初期化処理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Sub History_Module_Table_Sub_First_Initilaize()

        '初期化処理

        Dim dsTime As Date = Now    '現在日時 

        ' History_Module_Table_Color_First_Initilaize runs before any assignment in this method.
        ' If it reads dtFont or the date fields, it sees their values from before this call, which
        ' are zeros on a first run.
        History_Module_Table_Color_First_Initilaize()

        '----- フォント管理情報

        dtFont(00).Width = 405
        ' Rows 0 to 43 step Width by 7, from 405 up to 405 + 7 × 43 = 706. Each font column rises
        ' by one per row, with an occasional extra step, and in every row Font_090 is the largest
        ' and Font_100 the smallest. For example, row 10 is Width 475 = 405 + 70, with Font_090
        ' 74, Font_095 70 and Font_100 67.
        dtFont(00).Font_090 = 63
        dtFont(00).Font_095 = 59
        dtFont(00).Font_100 = 56

        dtFont(01).Width = 412
        dtFont(01).Font_090 = 64
        dtFont(01).Font_095 = 60
        dtFont(01).Font_100 = 57

        dtFont(02).Width = 419
        dtFont(02).Font_090 = 65
        dtFont(02).Font_095 = 62
        dtFont(02).Font_100 = 58

        dtFont(03).Width = 426
        dtFont(03).Font_090 = 66
        dtFont(03).Font_095 = 63
        dtFont(03).Font_100 = 59

        dtFont(04).Width = 433
        dtFont(04).Font_090 = 67
        dtFont(04).Font_095 = 64
        dtFont(04).Font_100 = 60

        dtFont(05).Width = 440
        dtFont(05).Font_090 = 68
        dtFont(05).Font_095 = 65
        dtFont(05).Font_100 = 61

        dtFont(06).Width = 447
        dtFont(06).Font_090 = 70
        dtFont(06).Font_095 = 66
        dtFont(06).Font_100 = 62

        dtFont(07).Width = 454
        dtFont(07).Font_090 = 71
        dtFont(07).Font_095 = 67
        dtFont(07).Font_100 = 63

        dtFont(08).Width = 461
        dtFont(08).Font_090 = 72
        dtFont(08).Font_095 = 68
        dtFont(08).Font_100 = 64

        dtFont(09).Width = 468
        dtFont(09).Font_090 = 73
        dtFont(09).Font_095 = 69
        dtFont(09).Font_100 = 66

        dtFont(10).Width = 475
        dtFont(10).Font_090 = 74
        dtFont(10).Font_095 = 70
        dtFont(10).Font_100 = 67

        dtFont(11).Width = 482
        dtFont(11).Font_090 = 75
        dtFont(11).Font_095 = 71
        dtFont(11).Font_100 = 68

        dtFont(12).Width = 489
        dtFont(12).Font_090 = 76
        dtFont(12).Font_095 = 72
        dtFont(12).Font_100 = 69

        dtFont(13).Width = 496
        dtFont(13).Font_090 = 77
        dtFont(13).Font_095 = 73
        dtFont(13).Font_100 = 70

        dtFont(14).Width = 503
        dtFont(14).Font_090 = 79
        dtFont(14).Font_095 = 74
        dtFont(14).Font_100 = 71

        dtFont(15).Width = 510
        dtFont(15).Font_090 = 80
        dtFont(15).Font_095 = 75
        dtFont(15).Font_100 = 72

        dtFont(16).Width = 517
        dtFont(16).Font_090 = 81
        dtFont(16).Font_095 = 76
        dtFont(16).Font_100 = 73

        dtFont(17).Width = 524
        dtFont(17).Font_090 = 82
        dtFont(17).Font_095 = 78
        dtFont(17).Font_100 = 74

        dtFont(18).Width = 531
        dtFont(18).Font_090 = 83
        dtFont(18).Font_095 = 79
        dtFont(18).Font_100 = 75

        dtFont(19).Width = 538
        dtFont(19).Font_090 = 84
        dtFont(19).Font_095 = 80
        dtFont(19).Font_100 = 76

        dtFont(20).Width = 545
        dtFont(20).Font_090 = 85
        dtFont(20).Font_095 = 81
        dtFont(20).Font_100 = 77

        dtFont(21).Width = 552
        dtFont(21).Font_090 = 86
        dtFont(21).Font_095 = 82
        dtFont(21).Font_100 = 78

        dtFont(22).Width = 559
        dtFont(22).Font_090 = 88
        dtFont(22).Font_095 = 83
        dtFont(22).Font_100 = 79

        dtFont(23).Width = 566
        dtFont(23).Font_090 = 89
        dtFont(23).Font_095 = 84
        dtFont(23).Font_100 = 80

        dtFont(24).Width = 573
        dtFont(24).Font_090 = 90
        dtFont(24).Font_095 = 85
        dtFont(24).Font_100 = 81

        dtFont(25).Width = 580
        dtFont(25).Font_090 = 91
        dtFont(25).Font_095 = 86
        dtFont(25).Font_100 = 82

        dtFont(26).Width = 587
        dtFont(26).Font_090 = 92
        dtFont(26).Font_095 = 87
        dtFont(26).Font_100 = 83

        dtFont(27).Width = 594
        dtFont(27).Font_090 = 93
        dtFont(27).Font_095 = 88
        dtFont(27).Font_100 = 84

        dtFont(28).Width = 601
        dtFont(28).Font_090 = 94
        dtFont(28).Font_095 = 89
        dtFont(28).Font_100 = 85

        dtFont(29).Width = 608
        dtFont(29).Font_090 = 95
        dtFont(29).Font_095 = 90
        dtFont(29).Font_100 = 86

        dtFont(30).Width = 615
        dtFont(30).Font_090 = 97
        dtFont(30).Font_095 = 91
        dtFont(30).Font_100 = 87

        dtFont(31).Width = 622
        dtFont(31).Font_090 = 98
        dtFont(31).Font_095 = 93
        dtFont(31).Font_100 = 88

        dtFont(32).Width = 629
        dtFont(32).Font_090 = 99
        dtFont(32).Font_095 = 94
        dtFont(32).Font_100 = 89

        dtFont(33).Width = 636
        dtFont(33).Font_090 = 100
        dtFont(33).Font_095 = 95
        dtFont(33).Font_100 = 90

        dtFont(34).Width = 643
        dtFont(34).Font_090 = 101
        dtFont(34).Font_095 = 96
        dtFont(34).Font_100 = 91

        dtFont(35).Width = 650
        dtFont(35).Font_090 = 102
        dtFont(35).Font_095 = 97
        dtFont(35).Font_100 = 92

        dtFont(36).Width = 657
        dtFont(36).Font_090 = 103
        dtFont(36).Font_095 = 98
        dtFont(36).Font_100 = 93

        dtFont(37).Width = 664
        dtFont(37).Font_090 = 104
        dtFont(37).Font_095 = 99
        dtFont(37).Font_100 = 94

        dtFont(38).Width = 671
        dtFont(38).Font_090 = 106
        dtFont(38).Font_095 = 100
        dtFont(38).Font_100 = 95

        dtFont(39).Width = 678
        dtFont(39).Font_090 = 107
        dtFont(39).Font_095 = 101
        dtFont(39).Font_100 = 96

        dtFont(40).Width = 685
        dtFont(40).Font_090 = 108
        dtFont(40).Font_095 = 102
        dtFont(40).Font_100 = 97

        dtFont(41).Width = 692
        dtFont(41).Font_090 = 109
        dtFont(41).Font_095 = 103
        dtFont(41).Font_100 = 98

        dtFont(42).Width = 699
        dtFont(42).Font_090 = 110
        dtFont(42).Font_095 = 104
        dtFont(42).Font_100 = 99

        dtFont(43).Width = 706
        dtFont(43).Font_090 = 111
        dtFont(43).Font_095 = 105
        dtFont(43).Font_100 = 100

        ' Row 44 sets Width to 9999, far above row 43's 706, and repeats row 43's values 111, 105
        ' and 100. Any width above 706 that is matched against this row therefore gets the same
        ' sizes as row 43. Row 45 is within dtFont's bounds but is not assigned here, so its
        ' fields stay 0.
        dtFont(44).Width = 9999
        dtFont(44).Font_090 = 111
        dtFont(44).Font_095 = 105
        dtFont(44).Font_100 = 100

        '-----　作業ファイル
        dcProgram_Time_Start = Now                              '起動時間
        Format(Now, "HHmmss")                                   '起動時間
        ' The "yyyyMMdd" format zero-pads month and day, so this value is always eight digits. It
        ' reads Now again rather than dsTime.
        dtOption_Proc_Date = Format(Now, "yyyyMMdd")      '処理日付
        ' The year, month and day come from dsTime as integers joined to the kanji unit markers
        ' without padding, so month 3 prints as "3月", not "03月", and the string's length varies.
        ' Because dsTime is read once, the date part and the weekday below describe the same
        ' instant.
        dcProgram_YyyyMmDd = DateAndTime.Year(dsTime) & "年" & DateAndTime.Month(dsTime) & "月" & DateAndTime.Day(dsTime) & "日"
        ' DayOfWeek returns the System.DayOfWeek value, Sunday = 0 to Saturday = 6, converted to
        ' Integer here. Each case appends the matching weekday in full-width parentheses; for
        ' example, 3 appends "（水）". Case Else is never taken because the value is always 0 to 6.
        Dim dsWeekDay As Integer = dsTime.DayOfWeek()
        Select Case dsWeekDay
            Case 0
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（日）"
            Case 1
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（月）"
            Case 2
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（火）"
            Case 3
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（水）"
            Case 4
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（木）"
            Case 5
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（金）"
            Case 6
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（土）"
            Case Else
        End Select
        ' SystemInformation.UserName is the Windows Forms property for the logged-on user name.
        ' Dns.GetHostName returns the local computer's host name and throws a SocketException if
        ' it cannot be resolved, and this method has no handler for that.
        dcProgram_User_Name = SystemInformation.UserName        'UserName取得
        dcProgram_Host_Name = System.Net.Dns.GetHostName()      'Host名取得

    End Sub

#End Region

#Region "***** < Dummy > *****************************************************************"

#Region "***** < dcProgram_Dummy_Proc > *****************************************************************"
    ''' <summary>
    ''' These folder strings have no initializer and stay Nothing until code outside this module
    ''' builds them from the base folder and the fragments above.
    ''' </summary>
    Public dcProgram_Home_Dir As String             '作業用：ホームフォルダ
    Public dcProgram_Proc_File_Dir As String             '作業用：作業データフォルダ

#End Region

#Region "***** < dcProgram_History_Dir > *****************************************************************"
    ''' <summary>
    ''' The history folder and path strings start as Nothing. Each is expected to hold a complete
    ''' path, unlike the leading-backslash fragments and file-name stems they are built from.
    ''' </summary>
    Public dcProgram_History_Home_Dir As String             '作業用：ホームフォルダ
    Public dcProgram_History_File_Dir As String             '作業用：作業データフォルダ

    ''' <summary>
    ''' The four master paths are separate fields, so a change to dcProgram_History_Master_Path is
    ''' not reflected in the save and backup paths unless they are rebuilt as well.
    ''' </summary>
    Public dcProgram_History_Master_Save_Path As String
    Public dcProgram_History_Master_Path As String
    Public dcProgram_History_Master_Bk_Path As String
    Public dcProgram_History_Master_Bk_Date As String

    ''' <summary>
    ''' The write, count, process-working and process paths are independent strings with no link to
    ''' each other. Each must be assigned before any file operation uses it.
    ''' </summary>
    Public dcProgram_History_Write_Path As String
    Public dcProgram_History_Count_Path As String
    Public dcProgram_History_Proc_Path As String

    Public dcProgram_History_Process_Path As String
#End Region

#Region "***** < dcProgram_Watcher_Dir > *****************************************************************"
    ''' <summary>
    ''' The watcher folder path is Nothing until assigned elsewhere.
    ''' </summary>
    Public dcProgram_Watcher_File_Dir As String             '作業用：作業データフォルダ
#End Region

#Region "***** < dcProgram_Save_Dir > *****************************************************************"
    ''' <summary>
    ''' The save folder path is Nothing until assigned elsewhere.
    ''' </summary>
    Public dcProgram_Save_File_Dir As String             '作業用
#End Region

#Region "***** < dcProgram_Temp_Dir > *****************************************************************"
    ''' <summary>
    ''' The temp folder, log path and log file name are three separate strings. The log path has to
    ''' be rebuilt whenever the folder or the file name changes.
    ''' </summary>
    Public dcProgram_Temp_File_Dir As String                  '不要ファイル:Directory
    Public dcProgram_Temp_Log_Path As String                  'Log : File Path
    Public dcProgram_Temp_Log_File As String                  'Log : File 名

#End Region

#Region "***** < dcProgram_File_Error > *****************************************************************"
    ''' <summary>
    ''' The current date, time and mode are kept as text rather than Date, so they sort and compare
    ''' as strings.
    ''' </summary>
    Public dcProgram_Now_Date As String
    Public dcProgram_Now_Time As String
    Public dcProgram_Now_Mode As String

    ''' <summary>
    ''' The file error fields are all strings, including the code and the return value. A numeric
    ''' code must be converted before it is compared as a number.
    ''' </summary>
    Public dcProgram_File_Error As String                'File ERROR Code
    Public dcProgram_File_Error_Name As String
    Public dcProgram_File_Error_Mode As String
    Public dcProgram_File_Error_Path As String
    Public dcProgram_File_Error_Return As String
#End Region

    'プログラム／ファイル全体 データカウント設定域
    Public dcProgram_Count_Save As Dummy_Watcher_Data   'プログラム／ファイル全体 データカウント設定域
    ''' <summary>
    ''' All three counter sets share the Dummy_Watcher_Data layout. Because that is a structure,
    ''' assigning one set to another copies every Long counter, so later changes to the source do
    ''' not affect the copy.
    ''' </summary>
    Public dcProgram_Count_Sum As Dummy_Watcher_Data   'プログラム／ファイル全体 データカウント設定域
    Public dcProgram_Count As Dummy_Watcher_Data   'プログラム／ファイル全体 データカウント設定域

    'Directory & File 操作
    Public dfDir_Info As System.IO.DirectoryInfo
    ''' <summary>
    ''' dfDir_Info and dfFile_Info are single shared objects, so each new assignment replaces the
    ''' one any other caller was using. They start as Nothing.
    ''' </summary>
    Public dfFile_Info As System.IO.FileInfo

#End Region

#Region "***** < Option > *****************************************************************"

#Region "***** < dtMousePoint > *****************************************************************"
    ''' <summary>
    ''' dtMousePoint is a Point structure, so it starts at (0, 0) rather than Nothing.
    ''' </summary>
    Public dtMousePoint As Point                         'マウスポインター表示位置
#End Region

#Region "***** < dcCommand_Cmmand > *****************************************************************"
    ''' <summary>
    ''' The four command strings are separate fields rather than an array, so code has to name each
    ''' one. They start as Nothing.
    ''' </summary>
    Public dcCommand_Cmmand_001 As String
    Public dcCommand_Cmmand_002 As String
    Public dcCommand_Cmmand_003 As String
    Public dcCommand_Cmmand_004 As String
#End Region

#Region "***** < dtOption_Form > *****************************************************************"
    ''' <summary>
    ''' dtOption_Form_Value is an Integer starting at 0.
    ''' </summary>
    Public dtOption_Form_Value As Integer    'OPTIONフォーム(項目一覧)

#End Region

#End Region

#Region "***** <dsMsgDialog_Msg>  *****************************************************************"
    '-----　警告画面
    Public dsMsgDialog_Msg As String                     '警告画面メッセージ
    ''' <summary>
    ''' Both dialog strings start as Nothing, so comparing the answer before the dialog sets it sees
    ''' Nothing, not a choice.
    ''' </summary>
    Public dsMsgDialog_Anser As String                     '警告画面選択

#End Region

#Region "***** < Windows_Data > *****************************************************************"
    '----- < フォーム > 
    'フォームポジション V
    Public dcWindows_Size_Mode As Short      'スクリーン情報 V
    ''' <summary>
    ''' All window geometry fields are Short, so each holds at most 32767; assigning a larger value
    ''' throws an OverflowException.
    ''' </summary>
    Public dcWindows_Maximized_Height As Short      'スクリーン情報高さ V
    Public dcWindows_Maximized_Width As Short      'スクリーン情報幅 V
    Public dcWindows_Max_Height As Short      'フォーム表示域高さ
    Public dcWindows_Max_Width As Short      'フォーム表示域幅
    Public dcWindows_Top As Short      'フォームトップ位置
    Public dcWindows_Top_020 As Short
    Public dcWindows_Close_Top As Short      'Forms Closeポジション
    Public dcWindows_Left As Short      'フォーム左位置
    ''' <summary>
    ''' dcWindows_Right is stored, not computed, so it must be updated whenever dcWindows_Width or
    ''' dcWindows_Left changes, or it will disagree with them.
    ''' </summary>
    Public dcWindows_Right As Short      'フォーム右位置 = 幅 + Left
    Public dcWindows_Height As Short      'フォーム高さ
    Public dcWindows_Width As Short      'フォーム幅

    'フォーム名称
    Public dcWindows_Form As String            '呼出しフォーム
    ''' <summary>
    ''' The calling-form and reply-form names are plain strings; nothing here ties them to actual
    ''' form instances.
    ''' </summary>
    Public dcWindows_Request As String            '返信フォーム

    'windows File 情報
    Public dtWindows_File_Desktop As String            'Desktop File 位置情報
    ''' <summary>
    ''' The five Windows folder locations start as Nothing until code outside this module fills them
    ''' in.
    ''' </summary>
    Public dtWindows_File_My_Documents As String            'Documents File 位置情報
    Public dtWindows_File_Root_Path As String            'Root File 位置情報
    Public dtWindows_File_User_Path As String            'User File 位置情報
    Public dtWindows_File_UserProfile As String            'UserProfile File 位置情報

#End Region

#Region "***** < Log 管理 > *****************************************************************"
    ''' <summary>
    ''' Inside a Structure, Dim declares a public field, so every field of Dummy_Watcher_Log is
    ''' readable and writable from any module. dcLog_Save_Data at the end of this module is an array
    ''' of this type.
    ''' </summary>
    Public Structure Dummy_Watcher_Log
        Dim Entry As Short
        Dim Title As String
        Dim Time As String
        Dim Log As String
    End Structure

    ''' <summary>
    ''' The saved log title and text start as Nothing.
    ''' </summary>
    Public dcLog_Save_Title As String
    Public dcLog_Save_Log As String

#End Region

#Region "***** < プロセス管理 > *****************************************************************"

    '-----　プロセスデータ
    Public Structure Dummy_Watcher_Processes
        ''' <summary>
        ''' Every time and memory size in this process record is kept as a String, so comparing or
        ''' sorting them gives text order, not numeric order. For example, "900" sorts after "1000"
        ''' because '9' is greater than '1'. Handle_Count is a Short and caps at 32767.
        ''' </summary>
        Dim Time As String
        Dim Base_Priority As Integer
        Dim Class_Priority As Integer
        Dim Handle_Count As Short
        Dim Process_Name As String
        Dim Process_Id As Integer
        Dim Start_Time As String
        Dim Cpu_Time As String
        Dim User_Time As String
        Dim Total_Time As String
        Dim System_Memory_Size As String
        Dim Page_Memory_Size As String
        Dim Page_System_Memory_Size As String
        Dim Peak_Paged_Memory_Size As String
        Dim Peak_Virtual_Memory_Size As String
        Dim Peak_Working_Set As String
        Dim Private_Memory_Size As String
        Dim Working_Set As String
        Dim Virtual_Memory_Size As String
        Dim Title As String
    End Structure
    ''' <summary>
    ''' dtProcess_Data_Read and dtProcess_Data_Edit are two separate copies of the same structure,
    ''' so changes made to one do not show in the other.
    ''' </summary>
    Public dtProcess_Data_Read As Dummy_Watcher_Processes   'Data読み取りエリア
    Public dtProcess_Data_Edit As Dummy_Watcher_Processes   'Data書込みエリア

    ''' <summary>
    ''' The process status starts at "N", the entry count at 0 and the mode at the text "None".
    ''' </summary>
    Public dtProcess_Data_Title As String = "Access History Process Data"
    Public dtProcess_Data_Status As Char = "N"
    Public dtProcess_Data_Entry As Short = 0
    Public dtProcess_Data_Mode As String = "None"

#End Region

#Region "***** < Watcher Data > *****************************************************************"
    ''' <summary>
    ''' Changed, Created, Deleted and Renamed each have a plain counter and an _Out counter, plus a
    ''' History_ counterpart. Every counter is Long, a 64-bit integer, so it does not hit the Short
    ''' or Integer limits that cap most other counts in this module.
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
#End Region

#Region "***** < history Toolstrip Form > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：History_Menu_Form画面フォーム設定値 
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public dtHistory_Menu_Form_Top As Short            '表示位置　Top座標値　　　
    ''' <summary>
    ''' All menu-form coordinates and sizes are Short and start at 0. The left and right points are
    ''' separate fields, so neither is derived from the other.
    ''' </summary>
    Public dtHistory_Menu_Form_Left As Short            '表示位置　Left座標値　　　
    Public dtHistory_Menu_Form_Left_Point As Short            '表示位置　Left座標値　　　
    Public dtHistory_Menu_Form_Right_Point As Short            '表示位置　Left座標値　　　
    Public dtHistory_Menu_Form_Height As Short            '高さ
    Public dtHistory_Menu_Form_Width As Short            '幅　
    Public dtHistory_Menu_Form_Msg_Top As Short            'Message　幅　
    Public dtHistory_Menu_Form_Msg_Left As Short            'Message　幅　

    '_Form
    Public dtHistory_Menu_Form_Menu As String                         '選択Menu
    ''' <summary>
    ''' The menu-form strings start as Nothing. Path, file, extension and folder are held in
    ''' separate fields, so each must be set on its own.
    ''' </summary>
    Public dtHistory_Menu_Form_Mode As String                         'Form処理モード
    Public dtHistory_Menu_Form_Type As String                         '処理分岐
    Public dtHistory_Menu_Form_Path As String                         '処理データー　File　Path
    Public dtHistory_Menu_Form_File As String                         '処理データー　File
    Public dtHistory_Menu_Form_Extension As String                         '処理データー　File　拡張子
    Public dtHistory_Menu_Form_Kaku As String                         '処理データー　File　拡張子
    Public dtHistory_Menu_Form_File_Dir As String                         '処理データー　File　Path

    ''' <summary>
    ''' The menu form starts with mode "Init", an empty key mode and sub-file flag "N".
    ''' </summary>
    Public dtHistory_Menu_Form_Ksy_Mode As String = ""
    Public dtHistory_Menu_Form_Init_Mode As String = "Init"
    Public dtHistory_Menu_Form_Sub_File As Char = "N"

#End Region

#Region "***** < History Select > *****************************************************************"
    ''' <summary>
    ''' The select form's position fields are Short and start at 0. The drive list is a single
    ''' String, not an array.
    ''' </summary>
    Public dtHistory_Select_Form_Top As Short              'Top座標値
    Public dtHistory_Select_Form_Left As Short             'Left座標値
    Public dtHistory_Select_Form_DriveList As String             'Drive List

    ''' <summary>
    ''' The select form starts with return and type flags "N" and mode "Init", and with empty path,
    ''' file and folder strings rather than Nothing.
    ''' </summary>
    Public dtHistory_Select_Form_Return As Char = "N"
    Public dtHistory_Select_Form_Mode As String = "Init"
    Public dtHistory_Select_Form_Type As Char = "N"
    Public dtHistory_Select_Form_Sub_File As Char = "N"
    Public dtHistory_Select_Form_Path As String = ""
    Public dtHistory_Select_Form_File As String = ""
    Public dtHistory_Select_Form_File_Dir As String = ""

#End Region

#Region "***** < History Form 全般設定 > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：Form処理モード設定
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public dtHistory_Form_Top As Short = 0             '表示位置　Top座標値　　　
    ''' <summary>
    ''' The main history form starts at top 0 and left 180, with height 30 and width 180, in the
    ''' same Short units as the other form geometry.
    ''' </summary>
    Public dtHistory_Form_Left As Short = 180             '表示位置　Left座標値　　　
    Public dtHistory_Form_Height As Short = 30             '高さ
    Public dtHistory_Form_Width As Short = 180             '幅　

    ''' <summary>
    ''' The two Etc position fields are Short and start at 0.
    ''' </summary>
    Public dtHistory_Form_Etc_Top As Short                'No表示域　高さ
    Public dtHistory_Form_Etc_Left As Short

    '<2020.08.11 Add Start>
    Public dtHistory_Form_Proc_Mode As String          '設定メニュー　表示モード
    ''' <summary>
    ''' The procedure, loop, start and index mode strings have no initializer and start as Nothing.
    ''' The mode strings that follow begin as "Init", "None" or "NO".
    ''' </summary>
    Public dtHistory_Form_Loop_Mode As String          'ループモード　
    '<2020.08.11 Add End>
    Public dtHistory_Form_Start_Mode As String          '実行中モード　
    Public dtHistory_Form_Index_Proc As String          'Index再設定　
    Public dtHistory_Form_Index_Marge As String          'Index再設定　
    Public dtHistory_Form_Index_Mode As String          'Index再設定　

    Public dtHistory_Form_Init_Mode As String = "Init"
    Public dtHistory_Form_Icon_Click As String = "Init"
    Public dtHistory_Form_Menu_Mode As String = "None"
    Public dtHistory_Form_Select_Mode As String = "None"
    Public dtHistory_Form_Ended_Mode As String = "NO"
    ''' <summary>
    ''' dtHistory_Form_Mode is a Char starting at "O", the same value that every
    ''' dtIndex_Form_0xx_Mode field starts with.
    ''' </summary>
    Public dtHistory_Form_Mode As Char = "O"

#End Region

#Region "***** < History Folder > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：Folder データ設定域
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    '----- < Public Data > Folder Data
    Public Structure Dummy_History_Folder
        ''' <summary>
        ''' Dummy_History_Folder holds one folder record. Size is a Long, so it covers values beyond
        ''' the Integer range. Type and Status are single Chars.
        ''' </summary>
        Dim Access_Date As Date            '時刻：登録データ
        Dim Type As Char            'Index種類
        Dim Status As Char            'Status
        Dim Path As String          'Index Path
        Dim Size As Long
        Dim File_Name As String
    End Structure

    '----- < Folder Path >
    Public dtHistory_Folder_Path As String
    ''' <summary>
    ''' The folder path and extension start as Nothing.
    ''' </summary>
    Public dtHistory_Folder_Extension As String

    '----- < Folder Read Buff >
    Public dtHistory_Folder_Read As Dummy_History_Folder
    ''' <summary>
    ''' The read, add and dump buffers are separate copies of the folder structure. Filling one
    ''' leaves the other two and the dtHistory_Folder entries unchanged.
    ''' </summary>
    Public dtHistory_Folder_Add As Dummy_History_Folder
    Public dtHistory_Folder_Dump As Dummy_History_Folder

    ''' <summary>
    ''' dtHistory_Folder(501) has slots 0 to 501, which is 502 in all, so the maximum of 500 and one
    ''' slot above it are both in range. The entry, sort and use counters all start at 0.
    ''' </summary>
    Public dtHistory_Folder_Entry As Short = 0
    Public dtHistory_Folder_Sort_Entry As Short = 0
    Public dtHistory_Folder_Use_Entry As Short = 0
    Public dtHistory_Folder_Max_Entry As Short = 500
    Public dtHistory_Folder(501) As Dummy_History_Folder

#End Region

#Region "***** < dtHistory_Data > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：Indexデータ
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    '----- Index 単位データ
    Public Structure Dummy_History_Data
        ''' <summary>
        ''' Dummy_History_Data holds one index entry. It has both Type and Index_Type fields and
        ''' both Status and Status_Old fields, so the previous status can be kept beside the current
        ''' one. Image_Number is a Short index into an image list.
        ''' </summary>
        Dim Entry As Short           'Entry
        Dim Top As Short           'Top座標値
        Dim Height As Short           '高さ
        Dim Ext_Entry As Short           '拡張子 Entry
        Dim Index_Type As Char            'Index種類
        Dim Access_Date As Date            '時刻：登録データ
        Dim Type As Char            'Index種類
        Dim ID As Char            'Index種類
        Dim Status As Char            'Status
        Dim Status_Old As Char            'Status old
        Dim Access_Mode As String          'Access タイプ
        Dim Path As String          'Index Path
        Dim File_Name As String          'File名
        Dim File_Kaku As String          'File拡張子
        Dim Button As String          'Button　名称
        Dim Image_ID As Char           'ファイルタイプ ID
        Dim Image_Number As Short           'Image　Entry
    End Structure

    '-------------------------------------------------------------------------------
    '　機能：Index表示用処理データ
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public dtHistory_Data_Check As Char      'Data表示
    ''' <summary>
    ''' These display fields have no initializer. dtHistory_Data_Check is a Char, so it starts as
    ''' Chr(0); the strings start as Nothing and the Shorts as 0.
    ''' </summary>
    Public dtHistory_Data_Index_File As String      'Data表示
    Public dtHistory_Data_Index_Kaku As String      'Data表示
    Public dtHistory_Data_Index_Select As String      'Data表示
    Public dtHistory_Data_Folder_Entry As Short        'Folder　Index
    Public dtHistory_Data_Folder_Path As String      'Data表示
    Public dtHistory_Data_Start_Entry As Short        '開始Index
    Public dtHistory_Data_Ended_Entry As Short        '終了Index
    ''' <summary>
    ''' The start and end entries mark a range within dtHistory_Data, and dtHistory_Data_Use_Count
    ''' is a separate count. None of the three is derived from the others.
    ''' </summary>
    Public dtHistory_Data_Use_Count As Short        '保護Index Data件数

    ''' <summary>
    ''' dtHistory_Data_Init is never assigned in this module, so all its fields hold defaults: 0,
    ''' Nothing, Chr(0) and the zero Date. Because structures copy by value, assigning it to a
    ''' dtHistory_Data slot resets every field of that slot.
    ''' </summary>
    Public dtHistory_Data_Read As Dummy_History_Data
    Public dtHistory_Data_Edit As Dummy_History_Data
    Public dtHistory_Data_Add As Dummy_History_Data
    Public dtHistory_Data_Index As Dummy_History_Data
    Public dtHistory_Data_Init As Dummy_History_Data

#End Region

#Region "***** < History Index > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：History Data System.txt　データー作成エリア 
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public dtHistory_Data_Index_Mode As String = "New"
    ''' <summary>
    ''' The index mode starts as "New" and the sort flag as the text "No".
    ''' </summary>
    Public dtHistory_Data_Index_Sort As String = "No"

    '<2020.10.19 End Start>
    Public dtHistory_Data_Sort_Mode As Char = "N"                                  'ソート実行状態
    ''' <summary>
    ''' Each sort flag starts at "N". They are separate Chars, so nothing here prevents more than
    ''' one from being set at the same time.
    ''' </summary>
    Public dtHistory_Data_Sort_Mode_Status As Char = "N"                       '基本ソート
    Public dtHistory_Data_Sort_Mode_History As Char = "N"                       '情報ソート
    Public dtHistory_Data_Sort_Mode_Path_Down As Char = "N"                       'パス昇時ソート
    Public dtHistory_Data_Sort_Mode_Path_Up As Char = "N"                       'パス降時ソート
    '<2020.10.19 End End>

    Public dtHistory_Data_Entry As Short = 0                                     'History Data Entry 
    ''' <summary>
    ''' dtHistory_Data(2001) has slots 0 to 2001. dtHistory_Data_Max_Entry is 2000, and
    ''' dtHistory_Data_Use_Max_Entry, at 1650, sits 350 below it. All four entry counters start at
    ''' 0.
    ''' </summary>
    Public dtHistory_Data_Sort_Entry As Short = 0                                     'History Data Entry 
    Public dtHistory_Data_Proc_Entry As Short = 0                                     'History Data Proc Entry 
    Public dtHistory_Data_Use_Entry As Short = 0                                     '使用中　History Data Entry 
    Public dtHistory_Data_Use_Max_Entry As Short = 1650                                     'Index Max 件数
    Public dtHistory_Data_Max_Entry As Short = 2000                                     'Max Entry 
    Public dtHistory_Data(2001) As Dummy_History_Data               'Data読み取りエリア

#End Region

#Region "***** < Extension > *****************************************************************"

    ''' <summary>
    ''' dtHistory_Extension_Add starts as Nothing.
    ''' </summary>
    Public dtHistory_Extension_Add As String          'Data表示

#End Region

#Region "***** < dtHistory_Extension 登録 > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：拡張子処理用
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public dtHistory_Extension_Return As Char = "N"                                  'Form　戻り値
    ''' <summary>
    ''' dtHistory_Extension_Kaku(4) and dtHistory_Extension_Data(4) each have five slots, 0 to 4,
    ''' indexed in parallel. The return flag starts at "N" and the form mode at "Init".
    ''' </summary>
    Public dtHistory_Extension_Entry As Short = 0                                     'Extension　Entry
    Public dtHistory_Extension_Kaku(4) As String                         'Kaku名
    Public dtHistory_Extension_Data(4) As String                         'Data名
    Public dtHistory_Extension_Form_Mode As String = "Init"

#End Region

#Region "***** < Page 管理 > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：ページ情報設定域
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    '----- < Public Data > ページ
    Public Structure Dummy_Page
        ''' <summary>
        ''' Dummy_Page describes one page: its screen top and height, a date, and a start and end
        ''' entry with a use count, like the History_Data range fields.
        ''' </summary>
        Dim Entry As Short        'Entry
        Dim Status As Char         '有無情報
        Dim Name As String       '　名称
        Dim Top As Short        'Top座標値
        Dim Height As Short        '高さ
        Dim History_Date As Date         '時刻：登録データ
        Dim History_Start_Entry As Short        '開始Index
        Dim History_Ended_Entry As Short        '終了Index
        Dim History_Use_Entry As Short        '保護Index Data件数
    End Structure

    '*** Page Form ***
    Public dtPage_Form_Top As Short
    ''' <summary>
    ''' The page form's position and size fields are Short and start at 0.
    ''' </summary>
    Public dtPage_Form_Left As Short
    Public dtPage_Form_Height As Short
    Public dtPage_Form_Width As Short

    ''' <summary>
    ''' dtPage_Form_Button_Menu_Color and dtPage_Form_Button_Color are Color structures, so they
    ''' start as Color.Empty, not Nothing.
    ''' </summary>
    Public dtPage_Form_Button_Menu_Color As Color
    Public dtPage_Form_Button_Color As Color
    Public dtPage_Form_Button_Name As String
    Public dtPage_Form_Button_HDR As String
    Public dtPage_Form_Button_Mode As Char

    ''' <summary>
    ''' The page counters are all Short and start at 0. Start, end, last and maximum are separate
    ''' fields, so each must be set on its own.
    ''' </summary>
    Public dtPage_Form_Select_Entry As Short
    Public dtPage_Form_Page_Loop_Entry As Short
    Public dtPage_Form_Page_Proc_Entry As Short
    Public dtPage_Form_Page_Last_Entry As Short
    Public dtPage_Form_Page_Max_Entry As Short
    Public dtPage_Form_Page_Start_Entry As Short
    Public dtPage_Form_Page_Ended_Entry As Short

    ''' <summary>
    ''' The call fields hold the values handed to the page form. The mode and index are single Chars
    ''' starting at Chr(0).
    ''' </summary>
    Public dtPage_Form_Call_Mode As Char
    Public dtPage_Form_Call_Index As Char
    Public dtPage_Form_Call_Select_Entry As Short
    Public dtPage_Form_Call_Top As Short
    Public dtPage_Form_Call_Left As Short
    Public dtPage_Form_Call_Width As Short
    Public dtPage_Form_Call_Page_Entry As Short

    ''' <summary>
    ''' The tab mode starts as Nothing and the tab entry at 0.
    ''' </summary>
    Public dtPage_Form_Tab_Mode As String
    Public dtPage_Form_Tab_Entry As Short

    ''' <summary>
    ''' The four return entries carry results back from the page form as Short values starting at 0.
    ''' </summary>
    Public dtPage_Return_Page_Entry As Short
    Public dtPage_Return_Index_Start_Entry As Short
    Public dtPage_Return_Index_Ended_Entry As Short
    Public dtPage_Return_Index_Make_Entry As Short

    ''' <summary>
    ''' dtPage_Proc_Edit is one Dummy_Page copy used as a working record. The height and next-top
    ''' fields are Short screen values.
    ''' </summary>
    Public dtPage_Proc_Index_Entry As Short
    Public dtPage_Proc_Entry As Short
    Public dtPage_Proc_Height As Short
    Public dtPage_Proc_Next_Top As Short
    Public dtPage_Proc_Use_Entry As Short
    Public dtPage_Proc_Edit As Dummy_Page

    ''' <summary>
    ''' dtPage_Form_Button_Entry(15) has slots 0 to 15, and dtPage_Form_Button_Max_Entry is also 15.
    ''' Unlike most tables here, the array bound equals the maximum, so there is no spare slot above
    ''' it.
    ''' </summary>
    Public dtPage_Form_Button_Entry(15) As Short
    Public dtPage_Form_Button_Max_Entry As Short = 15           '最大Page Entry

    '*** PageList 処理域 ***
    Public dtPage_Proc_Top As Short = 0                                'PageList Form Top
    ''' <summary>
    ''' The page index maximum of 50 equals dtIndex_Max_Entry. The make-status flag starts at "N".
    ''' </summary>
    Public dtPage_Proc_Index_Max As Short = 50                         'Page 最大Index件数

    Public dtPage_Proc_Make_Status As Char = "N"                       'PageList Form表示状況
    Public dtPage_Proc_Max_Entry As Short = 200                        'PageList Form Top
    ''' <summary>
    ''' dtPage_Proc(201) has slots 0 to 201, and dtPage_Proc_Max_Entry is 200.
    ''' </summary>
    Public dtPage_Proc(201) As Dummy_Page

    'Indexフォルダ数最大件数V
    Public dtHistory_Index_Hdr_Width As Short = 269             'フォルダ名ヘッダー幅 
    ''' <summary>
    ''' The header width and the file-area width add up to the full index width: 269 + 700 = 969.
    ''' Changing one of the three without the others breaks that sum.
    ''' </summary>
    Public dtHistory_Index_Width As Short = 969             'フォルダ名幅 
    Public dtHistory_Index_File_Width As Short = 700             'ファイル数域最大幅(＊ROWS COUNT と、一致すること)

    ''' <summary>
    ''' These index layout fields are Short and start at 0. The access path starts as Nothing.
    ''' </summary>
    Public dtHistory_Index_Top As Short
    Public dtHistory_Index_Top_Next As Short
    Public dtHistory_Index_Text_Count As Short
    Public dtHistory_Index_S_Height As Short
    Public dtHistory_Index_M_Height As Short
    Public dtHistory_Index_Access_Path As String
#End Region

#Region "***** < Index 管理 > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：Index　バケット_wk
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------

    'Index処理

    Public Structure Dummy_Index
        ''' <summary>
        ''' Dummy_Index describes one on-screen index button. History_Entry is a Short pointing back
        ''' into dtHistory_Data, and Colro_B_No and Colro_F_No hold color numbers.
        ''' </summary>
        Dim Entry As Short
        Dim History_Entry As Short
        Dim Top As Short
        Dim Left As Short
        Dim Height As Short
        Dim Width As Short
        Dim Button_Width As Short
        Dim Check As Char
        Dim Mode As Char
        Dim Index_Type As Char
        Dim Status As Char
        Dim Status_Old As Char
        Dim ID As Char
        Dim Image_ID As Char
        Dim Image_Number As Short
        Dim Button As String
        Dim Color_Mode As Char
        Dim Colro_B_No As Short
        Dim Colro_F_No As Short
    End Structure

    ''' <summary>
    ''' Dummy_Not_Use_Index mixes value fields with five Image fields. Image is a class, so copying
    ''' this structure copies the references, and both copies share the same images.
    ''' </summary>
    Public Structure Dummy_Not_Use_Index
        Dim Index_Type As Char
        Dim Index_Height As Short
        Dim Index_Button_Width As Short
        Dim Index_Width As Short
        Dim Index_Text_Mode As Char
        Dim Index_Text As String
        Dim Index_Color_No As Short
        Dim Index_Color As Color
        Dim Index_Color_Font As Color
        Dim Index_Icon_Mode As Char
        Dim Index_Icon_Number As Short
        Dim Index_Icon_Image As Image
        Dim Index_Icon_Image1 As Image
        Dim Index_Icon_Image2 As Image
        Dim Index_Icon_Image3 As Image
        Dim Index_Icon_Image4 As Image
    End Structure

    ''' <summary>
    ''' The index position and request fields are Short or Char and start at 0 or Chr(0).
    ''' </summary>
    Public dtIndex_Top As Short
    Public dtIndex_Top_Next As Short
    Public dtIndex_Left As Short
    Public dtIndex_Select_Request As Char
    Public dtIndex_Proc_Count As Short
    Public dtIndex_Control_Reqest As Char
    Public dtIndex_Request_Entry As Short
    Public dtIndex_Request_Mode As Char
    Public dtIndex_Last_Entry As Short

    ''' <summary>
    ''' dtIndex_Init, dtIndex_Property and dtIndex_Not_Use are single working copies that are never
    ''' filled here, so all their fields start at defaults.
    ''' </summary>
    Public dtIndex_Init As Dummy_Index
    Public dtIndex_Property As Dummy_Index
    Public dtIndex_Not_Use As Dummy_Not_Use_Index

    ''' <summary>
    ''' The open status starts at "N", the select mode at "D", and the error, select and entry
    ''' counters at 0.
    ''' </summary>
    Public dtIndex_Open_Status As Char = "N"
    Public dtIndex_Error_Count As Short = 0
    Public dtIndex_Select_Mode As Char = "D"
    Public dtIndex_Select_Entry As Short = 0
    Public dtIndex_Entry As Short = 0
    Public dtIndex_Max_Entry As Short = 50
    ''' <summary>
    ''' dtIndex(51) has slots 0 to 51, and dtIndex_Max_Entry is 50.
    ''' </summary>
    Public dtIndex(51) As Dummy_Index

#Region "***** < dtIndex_Form > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：Indexテーブル作成
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public dtIndex_Form_Top As Short
    ''' <summary>
    ''' dtIndex_Form_Mod and dtIndex_Form_Proc_Mode are strings starting as Nothing.
    ''' </summary>
    Public dtIndex_Form_Mod As String
    Public dtIndex_Form_Proc_Mode As String    'モード処理

    ''' <summary>
    ''' Fifty separate Short fields, numbered 001 to 050, match dtIndex_Max_Entry of 50. Because
    ''' they are named fields rather than an array, raising that maximum does not add fields, and
    ''' code must refer to each one by name.
    ''' </summary>
    Public dtIndex_Form_001_Entry As Short
    Public dtIndex_Form_002_Entry As Short
    Public dtIndex_Form_003_Entry As Short
    Public dtIndex_Form_004_Entry As Short
    Public dtIndex_Form_005_Entry As Short
    Public dtIndex_Form_006_Entry As Short
    Public dtIndex_Form_007_Entry As Short
    Public dtIndex_Form_008_Entry As Short
    Public dtIndex_Form_009_Entry As Short
    Public dtIndex_Form_010_Entry As Short
    Public dtIndex_Form_011_Entry As Short
    Public dtIndex_Form_012_Entry As Short
    Public dtIndex_Form_013_Entry As Short
    Public dtIndex_Form_014_Entry As Short
    Public dtIndex_Form_015_Entry As Short
    Public dtIndex_Form_016_Entry As Short
    Public dtIndex_Form_017_Entry As Short
    Public dtIndex_Form_018_Entry As Short
    Public dtIndex_Form_019_Entry As Short
    Public dtIndex_Form_020_Entry As Short
    Public dtIndex_Form_021_Entry As Short
    Public dtIndex_Form_022_Entry As Short
    Public dtIndex_Form_023_Entry As Short
    Public dtIndex_Form_024_Entry As Short
    Public dtIndex_Form_025_Entry As Short
    Public dtIndex_Form_026_Entry As Short
    Public dtIndex_Form_027_Entry As Short
    Public dtIndex_Form_028_Entry As Short
    Public dtIndex_Form_029_Entry As Short
    Public dtIndex_Form_030_Entry As Short
    Public dtIndex_Form_031_Entry As Short
    Public dtIndex_Form_032_Entry As Short
    Public dtIndex_Form_033_Entry As Short
    Public dtIndex_Form_034_Entry As Short
    Public dtIndex_Form_035_Entry As Short
    Public dtIndex_Form_036_Entry As Short
    Public dtIndex_Form_037_Entry As Short
    Public dtIndex_Form_038_Entry As Short
    Public dtIndex_Form_039_Entry As Short
    Public dtIndex_Form_040_Entry As Short
    Public dtIndex_Form_041_Entry As Short
    Public dtIndex_Form_042_Entry As Short
    Public dtIndex_Form_043_Entry As Short
    Public dtIndex_Form_044_Entry As Short
    Public dtIndex_Form_045_Entry As Short
    Public dtIndex_Form_046_Entry As Short
    Public dtIndex_Form_047_Entry As Short
    Public dtIndex_Form_048_Entry As Short
    Public dtIndex_Form_049_Entry As Short
    Public dtIndex_Form_050_Entry As Short

    ''' <summary>
    ''' The "df" prefix on dfIndex_Form_Left differs from its "dt" neighbours. The field starts at
    ''' 0.
    ''' </summary>
    Public dfIndex_Form_Left As Short = 0
    ''' <summary>
    ''' Each of the fifty mode Chars starts at "O" and pairs by number with the
    ''' dtIndex_Form_0xx_Entry field of the same number.
    ''' </summary>
    Public dtIndex_Form_001_Mode As Char = "O"
    Public dtIndex_Form_002_Mode As Char = "O"
    Public dtIndex_Form_003_Mode As Char = "O"
    Public dtIndex_Form_004_Mode As Char = "O"
    Public dtIndex_Form_005_Mode As Char = "O"
    Public dtIndex_Form_006_Mode As Char = "O"
    Public dtIndex_Form_007_Mode As Char = "O"
    Public dtIndex_Form_008_Mode As Char = "O"
    Public dtIndex_Form_009_Mode As Char = "O"
    Public dtIndex_Form_010_Mode As Char = "O"
    Public dtIndex_Form_011_Mode As Char = "O"
    Public dtIndex_Form_012_Mode As Char = "O"
    Public dtIndex_Form_013_Mode As Char = "O"
    Public dtIndex_Form_014_Mode As Char = "O"
    Public dtIndex_Form_015_Mode As Char = "O"
    Public dtIndex_Form_016_Mode As Char = "O"
    Public dtIndex_Form_017_Mode As Char = "O"
    Public dtIndex_Form_018_Mode As Char = "O"
    Public dtIndex_Form_019_Mode As Char = "O"
    Public dtIndex_Form_020_Mode As Char = "O"
    Public dtIndex_Form_021_Mode As Char = "O"
    Public dtIndex_Form_022_Mode As Char = "O"
    Public dtIndex_Form_023_Mode As Char = "O"
    Public dtIndex_Form_024_Mode As Char = "O"
    Public dtIndex_Form_025_Mode As Char = "O"
    Public dtIndex_Form_026_Mode As Char = "O"
    Public dtIndex_Form_027_Mode As Char = "O"
    Public dtIndex_Form_028_Mode As Char = "O"
    Public dtIndex_Form_029_Mode As Char = "O"
    Public dtIndex_Form_030_Mode As Char = "O"
    Public dtIndex_Form_031_Mode As Char = "O"
    Public dtIndex_Form_032_Mode As Char = "O"
    Public dtIndex_Form_033_Mode As Char = "O"
    Public dtIndex_Form_034_Mode As Char = "O"
    Public dtIndex_Form_035_Mode As Char = "O"
    Public dtIndex_Form_036_Mode As Char = "O"
    Public dtIndex_Form_037_Mode As Char = "O"
    Public dtIndex_Form_038_Mode As Char = "O"
    Public dtIndex_Form_039_Mode As Char = "O"
    Public dtIndex_Form_040_Mode As Char = "O"
    Public dtIndex_Form_041_Mode As Char = "O"
    Public dtIndex_Form_042_Mode As Char = "O"
    Public dtIndex_Form_043_Mode As Char = "O"
    Public dtIndex_Form_044_Mode As Char = "O"
    Public dtIndex_Form_045_Mode As Char = "O"
    Public dtIndex_Form_046_Mode As Char = "O"
    Public dtIndex_Form_047_Mode As Char = "O"
    Public dtIndex_Form_048_Mode As Char = "O"
    Public dtIndex_Form_049_Mode As Char = "O"
    Public dtIndex_Form_050_Mode As Char = "O"

#End Region
#End Region

#Region "***** < ETC > *****************************************************************"
    ''' <summary>
    ''' Both ETC fields are Short and start at 0.
    ''' </summary>
    Public dtETC_Text_Count As Short
    Public dtETC_Text_Width As Short
#End Region

#Region "***** < Short Msg > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：短時間表示  ( Form)
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Structure DUmmy_dtShort
        ''' <summary>
        ''' DUmmy_dtShort holds one short-message slot: status and type as Chars, position and width
        ''' as Shorts, plus the calling procedure name and the message text.
        ''' </summary>
        Dim Status As Char
        Dim Type As Char
        Dim Top As Short
        Dim Left As Short
        Dim Width As Short
        Dim Coll_Proc As String
        Dim Msg As String
    End Structure

    ''' <summary>
    ''' The short-message working fields start at defaults. The Mag and Msg spellings mix within one
    ''' group, so each field has to be named exactly as declared.
    ''' </summary>
    Public dtShort_Mag_Mode As String
    Public dtShort_Mag_Top As Short
    Public dtShort_Msg_Left As Short
    Public dtShort_Msg_Width As Short
    Public dtShort_Msg_Call_Proc As String
    Public dtShort_Mag As String
    Public dtShort_Mag_Time As Integer
    Public dtShort_Mag_Wait_Timer As Integer
    Public dtShort_Msg_Loop As Short

    ''' <summary>
    ''' dtShort_Data(16) has slots 0 to 16, and dtShort_Msg_Max_Entry is 15. The wait type starts at
    ''' "L" and the wait flag at "I".
    ''' </summary>
    Public dtShort_Mag_Entry As Short = 0
    Public dtShort_Wait_Type As Char = "L"
    Public dtShort_Wait As Char = "I"
    Public dtShort_Msg_Max_Entry As Short = 15
    Public dtShort_Data(16) As DUmmy_dtShort

#End Region

#Region "***** < dtLeft_Form > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：左Form  ( Form)
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public dtLeft_Form_Req_Top As Short
    ''' <summary>
    ''' The left form's position and size fields are Short and start at 0.
    ''' </summary>
    Public dtLeft_Form_Req_Left As Short
    Public dtLeft_Form_Req_Menu_Entry As Short
    Public dtLeft_Form_Call_Width As Short
    Public dtLeft_Form_Height As Short
    Public dtLeft_Form_Width As Short
    Public dtLeft_Form_Entry As Short
    Public dtLeft_Form_Select As Short

    ''' <summary>
    ''' dtLeft_Form_Menu(15) and dtLeft_Form_Image(15) are parallel arrays with slots 0 to 15, and
    ''' the maximum is also 15, so they have no spare slot above it. Both the proc and time modes
    ''' start at "N".
    ''' </summary>
    Public dtLeft_Form_Proc_Mode As Char = "N"
    Public dtLeft_Form_Time_Mode As Char = "N"
    Public dtLeft_Form_Max_Entry As Short = 15
    Public dtLeft_Form_Menu(15) As String
    Public dtLeft_Form_Image(15) As Short

#End Region

#Region "***** < dtButton_Text > *****************************************************************"
    ''' <summary>
    ''' Each button text part has a matching _Len and _LenB Short field. Those are counts stored
    ''' beside the text, so they must be refreshed whenever the text changes.
    ''' </summary>
    Public dtButton_Text_All As String
    Public dtButton_Text_Dir As String
    Public dtButton_Text_File_Name As String
    Public dtButton_Text_Path As String
    Public dtButton_Text_Size As String
    Public dtButton_Text_Data As String
    Public dtButton_Text_File As String
    Public dtButton_Text_Kaku As String
    Public dtButton_Text_ORG As String
    Public dtButton_Text_Left As String
    Public dtButton_Text_Right As String

    ''' <summary>
    ''' All length fields are Short and start at 0.
    ''' </summary>
    Public dtButton_Text_LenB As Short
    Public dtButton_Text_All_Len As Short
    Public dtButton_Text_Path_Len As Short
    Public dtButton_Text_File_Len As Short
    Public dtButton_Text_Data_Len As Short
    Public dtButton_Text_Dir_Len As Short
    Public dtButton_Text_All_LenB As Short
    Public dtButton_Text_Path_LenB As Short
    Public dtButton_Text_File_LenB As Short
    Public dtButton_Text_Data_LenB As Short
    Public dtButton_Text_Dir_LenB As Short
    Public dtButton_Text_Value As Short
    Public dtButton_Text_ORG_Len As Short
    Public dtButton_Text_ORG_LenB As Short
    Public dtButton_Text_CAT_Len As Short
    Public dtButton_Text_CAT_LenB As Short
    Public dtButton_Text_SET_Len As Short
    Public dtButton_Text_SET_LenB As Short

    ''' <summary>
    ''' The button text, update and space strings start as Nothing. The ORG update has its own pair
    ''' of length fields.
    ''' </summary>
    Public dtButton_Text As String
    Public dtButton_Update As String
    Public dtButton_Update_ORG As String
    Public dtButton_Update_ORG_Len As Short
    Public dtButton_Update_ORG_LenB As Short
    Public dtButton_Space As String
#End Region

#Region "***** < dtFont > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：フォント管理
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Structure Dmy_Index_Data
        ''' <summary>
        ''' Dmy_Index_Data is the layout of one dtFont row: a Width threshold and three font sizes,
        ''' which the initializer fills as described there.
        ''' </summary>
        Dim Width As Short
        Dim Font_090 As Short
        Dim Font_095 As Short
        Dim Font_100 As Short
    End Structure

    ''' <summary>
    ''' dtFont_Dara_Max_Entry is 45 and dtFont(45) has slots 0 to 45. The initializer fills rows 0
    ''' to 44.
    ''' </summary>
    Public dtFont_Dara_Entry As Short
    Public dtFont_Dara_Max_Entry As Short = 45
    Public dtFont(45) As Dmy_Index_Data

#End Region

#Region "***** < dtExtension_Data > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：拡張子エリア  ( Form)
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Structure Dummy_dtExtension_Index
        ''' <summary>
        ''' Dummy_dtExtension_Index pairs an extension (Kaku) with a start and end entry.
        ''' </summary>
        Dim Entry As Short
        Dim Kaku As String
        Dim Start_Entry As Short
        Dim Ended_Entry As Short
    End Structure

    ' 拡張子データエリア
    Public Structure Dummy_dtExtension_Data
        ''' <summary>
        ''' Operand_Mode is declared As Object, so it can hold a value of any type. Code reading it
        ''' must convert it before use. The other fields are typed.
        ''' </summary>
        Dim Entry As Short
        Dim Status As Char
        Dim Mode As Char
        Dim Operand_Mode As Object
        Dim Kaku As String
        Dim Program As String
        Dim Path As String
        Dim Operand As String
        Dim Image_ID As Char
        Dim Image_Entry As Short
        Dim Comment As String
    End Structure

    ''' <summary>
    ''' The extension form's position and counters are Short and start at 0.
    ''' </summary>
    Public dtExtension_Form_Top As Short
    Public dtExtension_Form_Left As Short

    Public dtExtension_Index_Entry As Short
    Public dtExtension_Index_Start_Entry As Short
    Public dtExtension_Index_Select_Entry As Short
    Public dtExtension_Index_Ended_Entry As Short
    Public dtExtension_Index_Use_Entry As Short
    Public dtExtension_Index_Edit As Dummy_dtExtension_Index

    Public dtExtension_Data_Entry As Short
    Public dtExtension_Sort_Entry As Short
    Public dtExtension_Check_Entry As Short
    Public dtExtension_Select_Entry As Short
    Public dtExtension_Proc_Entry As Short
    Public dtExtension_Data_Use_Entry As Short
    ''' <summary>
    ''' dtExtension_Data_Sort_00 and dtExtension_Data_Sort_01 are two full copies of the record,
    ''' available for holding entries during a swap.
    ''' </summary>
    Public dtExtension_Data_Edit As Dummy_dtExtension_Data
    Public dtExtension_Data_Sort_00 As Dummy_dtExtension_Data
    Public dtExtension_Data_Sort_01 As Dummy_dtExtension_Data

    ''' <summary>
    ''' dtExtension_Index(41) has slots 0 to 41 against a maximum of 40. dtExtension_Data(601) has
    ''' slots 0 to 601 against a maximum of 600.
    ''' </summary>
    Public dtExtension_Index_Max_Entry As Short = 40
    Public dtExtension_Index(41) As Dummy_dtExtension_Index
    Public dtExtension_Data_Max_Entry As Short = 600
    Public dtExtension_Data(601) As Dummy_dtExtension_Data
#End Region

#Region "***** < dtControl_Debag > *****************************************************************"
    ''' <summary>
    ''' The debug form flag is a Char, the two entries are Shorts and the list is one String.
    ''' </summary>
    Public dtControl_Dbbag_Form As Char                     'Debag form 制御
    Public dtControl_Debag_Index_Entry As Short                       'Debag form 制御
    Public dtControl_Debag_Entry As Short                       'Debag form 制御
    Public dtControl_Debag_List As String                     'Debag form 制御
#End Region

#Region "***** < dtFolder_Icon > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：Folder用　Icon
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Structure Icon_Folder
        ''' <summary>
        ''' Icon_Folder pairs a name with an Image reference.
        ''' </summary>
        Dim Name As String
        Dim Image As Image
    End Structure

    ''' <summary>
    ''' dtFolder_Icon(10) has slots 0 to 10, while dtFolder_Icon_Last_Entry is 8.
    ''' </summary>
    Public dtFolder_Icon_Entry As Short = 0
    Public dtFolder_Icon_Last_Entry As Short = 8
    Public dtFolder_Icon(10) As Icon_Folder

#End Region

#Region "***** < dtABC_Icon > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：ABC Icon 設定域
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Structure Icon_ABC
        ''' <summary>
        ''' Icon_ABC pairs a single letter with an Image reference.
        ''' </summary>
        Dim Name As Char
        Dim Image As Image
    End Structure

    ''' <summary>
    ''' The ABC icon fields start at defaults: Nothing for the String, Chr(0) for the Chars and 0
    ''' for the Short.
    ''' </summary>
    Public dtABC_Icon_Kaku As String
    Public dtABC_Icon_Kaku_ID As Char
    Public dtABC_Icon_Type As Char
    Public dtABC_Icon_Number As Short

    ''' <summary>
    ''' dtIcon_ABC_Name_Char has 26 characters, matching dtIcon_ABC_Last_Entry of 26. dtIcon_ABC(27)
    ''' has slots 0 to 27, so one-based positions 1 to 26 fit.
    ''' </summary>
    Public dtIcon_ABC_Entry As Short = 0
    Public dtIcon_ABC_Last_Entry As Short = 26
    Public dtIcon_ABC_Name_Char As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Public dtIcon_ABC(27) As Icon_ABC

    '----- Command

    Public dtControl_Icon_Check As Image
    ''' <summary>
    ''' The four control icons are Image references that start as Nothing until loaded elsewhere.
    ''' </summary>
    Public dtControl_Icon_Delete As Image
    Public dtControl_Icon_Hold As Image
    Public dtControl_Icon_Folder As Image

#End Region

#Region "***** < dtExt_Index > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：拡張子_log
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Structure Dummy_dtExt_Index
        ''' <summary>
        ''' Dummy_dtExt_Index links a program name to a start and end entry.
        ''' </summary>
        Dim Entry As Short
        Dim Program As String
        Dim Start_Entry As Short
        Dim Ended_Entry As Short
    End Structure

    ''' <summary>
    ''' These extension-index entries are Short and start at 0. dtExt_Index_Edit and
    ''' dtExt_Index_Dump are separate working copies.
    ''' </summary>
    Public dtExt_Index_Entry As Short                        'Menu 拡張子 Index

    Public dtExt_Index_Dump_Entry As Short                           'Dumy Entry
    Public dtExt_Index_Start_Entry As Short                           'Entry
    Public dtExt_Index_Select_Entry As Short                           'Entry
    Public dtExt_Index_Ended_Entry As Short                           'Entry

    Public dtExt_Index_Edit As Dummy_dtExt_Index
    Public dtExt_Index_Dump As Dummy_dtExt_Index

    ''' <summary>
    ''' dtExt_Index(51) has slots 0 to 51 against a maximum of 50. The use counter starts at 0.
    ''' </summary>
    Public dtExt_Index_Use_Entry As Short = 0
    Public dtExt_Index_Max_Entry As Short = 50
    Public dtExt_Index(51) As Dummy_dtExt_Index

#End Region

#Region "***** < dtExe_Program > *****************************************************************"
    '-------------------------------------------------------------------------------
    '　機能：実行プログラム
    '　引数：なし
    '　戻値：なし
    '-------------------------------------------------------------------------------
    Public Structure Dummy_dtExe_Proc
        ''' <summary>
        ''' Dummy_dtExe_Proc holds one program record with an image entry, a status and mode Char,
        ''' the program name and its path.
        ''' </summary>
        Dim Entry As Short
        Dim Image_Entry As Short
        Dim Status As Char
        Dim Prog_Mode As Char
        Dim Program As String
        Dim Path As String
    End Structure

    ''' <summary>
    ''' dtExe_Program_Add_Image is an Image reference starting as Nothing. The remaining fields are
    ''' names, paths and Short counters.
    ''' </summary>
    Public dtExe_Program_Index_Program As String
    Public dtExe_Program_Icon_Entry As Short
    Public dtExe_Program_Add_Path As String
    Public dtExe_Program_Add_Entry As Short
    Public dtExe_Program_Add_Image As Image
    Public dtExe_Program_Add_Program As String
    Public dtExe_Program_Status As String
    Public dtExe_Program_Entry As Short
    Public dtExe_Program_Dump_Entry As Short
    Public dtExe_Program_Sort_Entry As Short
    Public dtExe_Program_Dump As Dummy_dtExe_Proc

    ''' <summary>
    ''' The add mode starts at "A", the add start entry at 1 and the initial use entry at 900, below
    ''' the maximum of 999. dtExt_Program_Check uses the Ext prefix, not Exe.
    ''' </summary>
    Public dtExe_Program_Add_Mode As Char = "A"
    Public dtExt_Program_Check As Char = "N"
    Public dtExe_Program_Use_Entry As Short = 0
    Public dtExe_Program_Init_Use_Entry As Short = 900
    Public dtExe_Program_Search_Start_Entry As Short = 0
    Public dtExe_Program_Search_Ended_Entry As Short = 0
    Public dtExe_Program_Add_Start_Entry As Short = 1
    Public dtExe_Program_Select_Entry As Short = 0
    Public dtExe_Program_Max_Entry As Short = 999
    ''' <summary>
    ''' dtExe_Program(1000) has slots 0 to 1000 against a maximum of 999.
    ''' </summary>
    Public dtExe_Program(1000) As Dummy_dtExe_Proc

#End Region

#Region "***** < dtExe_Program_Image > *****************************************************************"
    ''' <summary>
    ''' dtExe_Program_Image(1000) follows the same 0-to-1000 bounds and maximum of 999 as
    ''' dtExe_Program. Each slot is an Image reference starting as Nothing.
    ''' </summary>
    Public dtExe_Program_Image_Entry As Short = 0
    Public dtExe_Program_Image_Use_Entry As Short = 0
    Public dtExe_Program_Image_Max_Entry As Short = 999
    Public dtExe_Program_Image(1000) As Image

#End Region

#Region "***** < Option Form > *****************************************************************"
    ''' <summary>
    ''' Both option-select copies start at 0.
    ''' </summary>
    Public dtMode_Option_Select_10 As Integer = 0
    Public dtMode_Option_Select_11 As Integer = 0

    'Form表示位置設定域( Option画面)
    Public dtOption_Form_Top As Integer = 0        'Top座標値　　　
    ''' <summary>
    ''' The option form's geometry is Integer here, not Short like the other forms, and starts at 0.
    ''' The status starts at "INIT".
    ''' </summary>
    Public dtOption_Form_Left As Integer = 0        'Left座標値　　　
    Public dtOption_Form_Width As Integer = 0        '幅
    Public dtOption_Form_Height As Integer = 0        '高さ

    Public dtOption_Form_Status As String = "INIT"        'Form制御情報
#End Region

#Region "***** < Option Proc > *****************************************************************"
    ''' <summary>
    ''' The display count and image size start at 0.
    ''' </summary>
    Public dtOption_Disply As Integer = 0        '表示数
    Public dtOption_Image_Size As Integer = 0        '表示数

    ''' <summary>
    ''' The three folder options and the home directory start as the text "Nothing", not the Nothing
    ''' reference, so a check for an unset folder must compare with that text.
    ''' </summary>
    Public dtOption_Folder_01 As String = "Nothing"        '履歴記録フォルダ
    Public dtOption_Folder_02 As String = "Nothing"        '不要ファイル削除フォルダ
    Public dtOption_Folder_03 As String = "Nothing"        '連携フォルダ
    Public dtOption_Home_Dir As String = "Nothing"        'Home Directory

    ''' <summary>
    ''' The 120 option values, numbered 00 to 119, are separate Integer fields. Most start at 0. The
    ''' exceptions are 12 = 5, 13 = 30, 20 = 5, 25 = 2, 31 to 33 = 1, 39 = 10, 41 = 1, 61 = 5, 62 =
    ''' 25 and 63 = 15.
    ''' </summary>
    Public dtOption_Select_00 As Integer = 0
    Public dtOption_Select_01 As Integer = 0
    Public dtOption_Select_02 As Integer = 0
    Public dtOption_Select_03 As Integer = 0
    Public dtOption_Select_04 As Integer = 0
    Public dtOption_Select_05 As Integer = 0
    Public dtOption_Select_06 As Integer = 0
    Public dtOption_Select_07 As Integer = 0
    Public dtOption_Select_08 As Integer = 0
    Public dtOption_Select_09 As Integer = 0
    Public dtOption_Select_10 As Integer = 0        'Debagモード
    Public dtOption_Select_11 As Integer = 0        'Option 更新モード
    Public dtOption_Select_12 As Integer = 5        '↓ Index 選択移動量
    Public dtOption_Select_13 As Integer = 30        '↓ Page 選択移動量
    Public dtOption_Select_14 As Integer = 0               'Monitaリプレース処理
    Public dtOption_Select_15 As Integer = 0               'ソート順
    Public dtOption_Select_16 As Integer = 0
    Public dtOption_Select_17 As Integer = 0
    Public dtOption_Select_18 As Integer = 0
    Public dtOption_Select_19 As Integer = 0
    Public dtOption_Select_20 As Integer = 5               '同一Directory Index Entry種類
    Public dtOption_Select_21 As Integer = 0
    Public dtOption_Select_22 As Integer = 0
    Public dtOption_Select_23 As Integer = 0
    Public dtOption_Select_24 As Integer = 0
    Public dtOption_Select_25 As Integer = 2               'Index Entry較正 .txt
    Public dtOption_Select_26 As Integer = 0
    Public dtOption_Select_27 As Integer = 0
    Public dtOption_Select_28 As Integer = 0
    Public dtOption_Select_29 As Integer = 0
    Public dtOption_Select_30 As Integer = 0
    Public dtOption_Select_31 As Integer = 1
    Public dtOption_Select_32 As Integer = 1
    Public dtOption_Select_33 As Integer = 1
    Public dtOption_Select_34 As Integer = 0
    Public dtOption_Select_35 As Integer = 0
    Public dtOption_Select_36 As Integer = 0
    Public dtOption_Select_37 As Integer = 0
    Public dtOption_Select_38 As Integer = 0
    Public dtOption_Select_39 As Integer = 10
    Public dtOption_Select_40 As Integer = 0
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
    Public dtOption_Select_61 As Integer = 5
    Public dtOption_Select_62 As Integer = 25
    Public dtOption_Select_63 As Integer = 15
    Public dtOption_Select_64 As Integer = 0
    Public dtOption_Select_65 As Integer = 0
    Public dtOption_Select_66 As Integer = 0
    Public dtOption_Select_67 As Integer = 0
    Public dtOption_Select_68 As Integer = 0
    Public dtOption_Select_69 As Integer = 0
    Public dtOption_Select_70 As Integer = 0
    Public dtOption_Select_71 As Integer = 0        '時間状態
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
    Public dtOption_Select_100 As Integer = 0
    Public dtOption_Select_101 As Integer = 0
    Public dtOption_Select_102 As Integer = 0
    Public dtOption_Select_103 As Integer = 0
    Public dtOption_Select_104 As Integer = 0
    Public dtOption_Select_105 As Integer = 0
    Public dtOption_Select_106 As Integer = 0
    Public dtOption_Select_107 As Integer = 0
    Public dtOption_Select_108 As Integer = 0
    Public dtOption_Select_109 As Integer = 0
    Public dtOption_Select_110 As Integer = 0
    Public dtOption_Select_111 As Integer = 0
    Public dtOption_Select_112 As Integer = 0
    Public dtOption_Select_113 As Integer = 0
    Public dtOption_Select_114 As Integer = 0
    Public dtOption_Select_115 As Integer = 0
    Public dtOption_Select_116 As Integer = 0
    Public dtOption_Select_117 As Integer = 0
    Public dtOption_Select_118 As Integer = 0
    Public dtOption_Select_119 As Integer = 0        'ログ書出し
    ''' <summary>
    ''' The date and path options start as empty strings and the numeric ones at 0, so "no value
    ''' yet" reads as "" or 0, not Nothing.
    ''' </summary>
    Public dtOption_File_Date As String = ""

    Public dtOption_Proc_Date As String = ""         '処理日付
    Public dtOption_Proc_Count As Integer = 0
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

    ''' <summary>
    ''' dcLog_Output_Mode starts at "N". The log entry and count are both Short and start at 0.
    ''' </summary>
    Public dcLog_Output_Mode As Char = "N" 'Log書込み処理 ( Y:処理中)
    Public dcLog_Save_Entry As Short = 0                           'Log書込み件数
    Public dcLog_Save_Count As Short = 0                           'Log書込み件数
    Public dcLog_Save_Max_Entry As Short = 500                       'Indexデータ最大件数
    ''' <summary>
    ''' dcLog_Save_Data(501) has slots 0 to 501 against dcLog_Save_Max_Entry of 500.
    ''' </summary>
    Public dcLog_Save_Data(501) As Dummy_Watcher_Log '処理中Log情報

#End Region

End Module

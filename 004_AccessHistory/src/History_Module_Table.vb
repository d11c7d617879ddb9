''' <summary>
''' Holds the program's shared state and the one routine that seeds part of it at start-up. The Sub
''' calls the colour initializer, fills all 60 rows of the dtFont table, then stores the start time,
''' a Japanese-style run date with weekday, the login user name and the host name. Everything else
''' is Public module data: identity strings, path and file-name pieces joined by plain
''' concatenation, fixed-size tables each paired with entry counters, and working copies of the
''' structures. Any code in the project can read or overwrite these. Until the Sub runs, dtFont rows
''' are zero and the date, user and host strings are Nothing.
''' </summary>
Module History_Module_Table

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its only effects are writes to module fields, plus
    ''' whatever the colour initializer does, and that initializer runs before any dtFont row or
    ''' date field is written. A second call rewrites the same table values and refreshes the date,
    ''' user and host. It also moves dcProgram_Time_Start to the moment of that later call.
    ''' </summary>
    Sub History_Module_Table_Sub_First_Initilaize()

        ' The clock is read once here, and both the date text and the weekday suffix come from
        ' this one value, so they always agree even if the call straddles midnight.
        ' dcProgram_Time_Start is read from the clock separately further down, so it can be
        ' slightly later than this value.
        Dim wcTime_Now As Date = System.DateTime.Now
        ' Receives the DayOfWeek number, 0 for Sunday through 6 for Saturday. It is used only to
        ' choose the weekday suffix.
        Dim wiWeek As Integer

        '色関係の初期化処理
        Call History_Module_Table_Color_First_Initilaize()

        '文字表示幅関係の初期化処理
        dtFont(0).Width = 300
        ' Row 0 opens a 60-row table ordered by Width. Width starts at 300 and each following row
        ' adds 7, so row i has Width = 300 + 7 × i: row 10 gives 370 and row 58 gives 706. In
        ' every row Font_090 is greater than Font_095, which is greater than Font_100.
        dtFont(0).Font_090 = 46
        dtFont(0).Font_095 = 43
        dtFont(0).Font_100 = 41

        ' From one row to the next, each of the three Font columns rises by 1 or 2 and never
        ' falls. Here each rises by exactly 1 from row 0: 46 to 47, 43 to 44, and 41 to 42. An
        ' edited row that keeps this order stays consistent with the rows around it.
        dtFont(1).Width = 307
        dtFont(1).Font_090 = 47
        dtFont(1).Font_095 = 44
        dtFont(1).Font_100 = 42

        dtFont(2).Width = 314
        dtFont(2).Font_090 = 48
        dtFont(2).Font_095 = 46
        dtFont(2).Font_100 = 43

        dtFont(3).Width = 321
        dtFont(3).Font_090 = 49
        dtFont(3).Font_095 = 47
        dtFont(3).Font_100 = 44

        dtFont(4).Width = 328
        dtFont(4).Font_090 = 50
        dtFont(4).Font_095 = 48
        dtFont(4).Font_100 = 45

        dtFont(5).Width = 335
        dtFont(5).Font_090 = 51
        dtFont(5).Font_095 = 49
        dtFont(5).Font_100 = 46

        ' Font_090 rises by 2 here (51 to 53) while the other two columns rise by 1. The same
        ' two-step jump recurs in Font_090 at rows 13, 21, 29, 37, 45 and 53. The other columns
        ' have their own occasional jumps, for example Font_095 at rows 2 and 17 and Font_100 at
        ' row 24.
        dtFont(6).Width = 342
        dtFont(6).Font_090 = 53
        dtFont(6).Font_095 = 50
        dtFont(6).Font_100 = 47

        dtFont(7).Width = 349
        dtFont(7).Font_090 = 54
        dtFont(7).Font_095 = 51
        dtFont(7).Font_100 = 48

        dtFont(8).Width = 356
        dtFont(8).Font_090 = 55
        dtFont(8).Font_095 = 52
        dtFont(8).Font_100 = 49

        dtFont(9).Width = 363
        dtFont(9).Font_090 = 56
        dtFont(9).Font_095 = 53
        dtFont(9).Font_100 = 50

        dtFont(10).Width = 370
        dtFont(10).Font_090 = 57
        dtFont(10).Font_095 = 54
        dtFont(10).Font_100 = 51

        dtFont(11).Width = 377
        dtFont(11).Font_090 = 58
        dtFont(11).Font_095 = 55
        dtFont(11).Font_100 = 52

        dtFont(12).Width = 384
        dtFont(12).Font_090 = 59
        dtFont(12).Font_095 = 56
        dtFont(12).Font_100 = 53

        dtFont(13).Width = 391
        dtFont(13).Font_090 = 61
        dtFont(13).Font_095 = 57
        dtFont(13).Font_100 = 54

        dtFont(14).Width = 398
        dtFont(14).Font_090 = 62
        dtFont(14).Font_095 = 58
        dtFont(14).Font_100 = 55

        dtFont(15).Width = 405
        dtFont(15).Font_090 = 63
        dtFont(15).Font_095 = 59
        dtFont(15).Font_100 = 56

        dtFont(16).Width = 412
        dtFont(16).Font_090 = 64
        dtFont(16).Font_095 = 60
        dtFont(16).Font_100 = 57

        dtFont(17).Width = 419
        dtFont(17).Font_090 = 65
        dtFont(17).Font_095 = 62
        dtFont(17).Font_100 = 58

        dtFont(18).Width = 426
        dtFont(18).Font_090 = 66
        dtFont(18).Font_095 = 63
        dtFont(18).Font_100 = 59

        dtFont(19).Width = 433
        dtFont(19).Font_090 = 67
        dtFont(19).Font_095 = 64
        dtFont(19).Font_100 = 60

        dtFont(20).Width = 440
        dtFont(20).Font_090 = 68
        dtFont(20).Font_095 = 65
        dtFont(20).Font_100 = 61

        dtFont(21).Width = 447
        dtFont(21).Font_090 = 70
        dtFont(21).Font_095 = 66
        dtFont(21).Font_100 = 62

        dtFont(22).Width = 454
        dtFont(22).Font_090 = 71
        dtFont(22).Font_095 = 67
        dtFont(22).Font_100 = 63

        dtFont(23).Width = 461
        dtFont(23).Font_090 = 72
        dtFont(23).Font_095 = 68
        dtFont(23).Font_100 = 64

        dtFont(24).Width = 468
        dtFont(24).Font_090 = 73
        dtFont(24).Font_095 = 69
        dtFont(24).Font_100 = 66

        ' Row 25 follows the same arithmetic: 300 + 7 × 25 = 475. Its three Font values are 74, 70
        ' and 67, still in descending order.
        dtFont(25).Width = 475
        dtFont(25).Font_090 = 74
        dtFont(25).Font_095 = 70
        dtFont(25).Font_100 = 67

        dtFont(26).Width = 482
        dtFont(26).Font_090 = 75
        dtFont(26).Font_095 = 71
        dtFont(26).Font_100 = 68

        dtFont(27).Width = 489
        dtFont(27).Font_090 = 76
        dtFont(27).Font_095 = 72
        dtFont(27).Font_100 = 69

        dtFont(28).Width = 496
        dtFont(28).Font_090 = 77
        dtFont(28).Font_095 = 73
        dtFont(28).Font_100 = 70

        dtFont(29).Width = 503
        dtFont(29).Font_090 = 79
        dtFont(29).Font_095 = 74
        dtFont(29).Font_100 = 71

        dtFont(30).Width = 510
        dtFont(30).Font_090 = 80
        dtFont(30).Font_095 = 75
        dtFont(30).Font_100 = 72

        dtFont(31).Width = 517
        dtFont(31).Font_090 = 81
        dtFont(31).Font_095 = 76
        dtFont(31).Font_100 = 73

        dtFont(32).Width = 524
        dtFont(32).Font_090 = 82
        dtFont(32).Font_095 = 78
        dtFont(32).Font_100 = 74

        dtFont(33).Width = 531
        dtFont(33).Font_090 = 83
        dtFont(33).Font_095 = 79
        dtFont(33).Font_100 = 75

        dtFont(34).Width = 538
        dtFont(34).Font_090 = 84
        dtFont(34).Font_095 = 80
        dtFont(34).Font_100 = 76

        dtFont(35).Width = 545
        dtFont(35).Font_090 = 85
        dtFont(35).Font_095 = 81
        dtFont(35).Font_100 = 77

        dtFont(36).Width = 552
        dtFont(36).Font_090 = 86
        dtFont(36).Font_095 = 82
        dtFont(36).Font_100 = 78

        dtFont(37).Width = 559
        dtFont(37).Font_090 = 88
        dtFont(37).Font_095 = 83
        dtFont(37).Font_100 = 79

        dtFont(38).Width = 566
        dtFont(38).Font_090 = 89
        dtFont(38).Font_095 = 84
        dtFont(38).Font_100 = 80

        dtFont(39).Width = 573
        dtFont(39).Font_090 = 90
        dtFont(39).Font_095 = 85
        dtFont(39).Font_100 = 81

        dtFont(40).Width = 580
        dtFont(40).Font_090 = 91
        dtFont(40).Font_095 = 86
        dtFont(40).Font_100 = 82

        dtFont(41).Width = 587
        dtFont(41).Font_090 = 92
        dtFont(41).Font_095 = 87
        dtFont(41).Font_100 = 83

        dtFont(42).Width = 594
        dtFont(42).Font_090 = 93
        dtFont(42).Font_095 = 88
        dtFont(42).Font_100 = 84

        dtFont(43).Width = 601
        dtFont(43).Font_090 = 94
        dtFont(43).Font_095 = 89
        dtFont(43).Font_100 = 85

        dtFont(44).Width = 608
        dtFont(44).Font_090 = 95
        dtFont(44).Font_095 = 90
        dtFont(44).Font_100 = 86

        dtFont(45).Width = 615
        dtFont(45).Font_090 = 97
        dtFont(45).Font_095 = 91
        dtFont(45).Font_100 = 87

        dtFont(46).Width = 622
        dtFont(46).Font_090 = 98
        dtFont(46).Font_095 = 93
        dtFont(46).Font_100 = 88

        dtFont(47).Width = 629
        dtFont(47).Font_090 = 99
        dtFont(47).Font_095 = 94
        dtFont(47).Font_100 = 89

        dtFont(48).Width = 636
        dtFont(48).Font_090 = 100
        dtFont(48).Font_095 = 95
        dtFont(48).Font_100 = 90

        dtFont(49).Width = 643
        dtFont(49).Font_090 = 101
        dtFont(49).Font_095 = 96
        dtFont(49).Font_100 = 91

        dtFont(50).Width = 650
        dtFont(50).Font_090 = 102
        dtFont(50).Font_095 = 97


        ' Row 50 is filled like every other row; the blank lines before its Font_100 assignment
        ' change nothing. Its Width of 650 equals 300 + 7 × 50.
        dtFont(50).Font_100 = 92

        dtFont(51).Width = 657
        dtFont(51).Font_090 = 103
        dtFont(51).Font_095 = 98
        dtFont(51).Font_100 = 93

        dtFont(52).Width = 664
        dtFont(52).Font_090 = 104
        dtFont(52).Font_095 = 99
        dtFont(52).Font_100 = 94

        dtFont(53).Width = 671
        dtFont(53).Font_090 = 106
        dtFont(53).Font_095 = 100
        dtFont(53).Font_100 = 95

        dtFont(54).Width = 678
        dtFont(54).Font_090 = 107
        dtFont(54).Font_095 = 101
        dtFont(54).Font_100 = 96

        dtFont(55).Width = 685
        dtFont(55).Font_090 = 108
        dtFont(55).Font_095 = 102
        dtFont(55).Font_100 = 97

        dtFont(56).Width = 692
        dtFont(56).Font_090 = 109
        dtFont(56).Font_095 = 103
        dtFont(56).Font_100 = 98

        dtFont(57).Width = 699
        dtFont(57).Font_090 = 110
        dtFont(57).Font_095 = 104
        dtFont(57).Font_100 = 99

        ' Row 58 is the last row on the 7-step sequence: 300 + 7 × 58 = 706. Its values 111, 105
        ' and 100 are the largest Font values in the table.
        dtFont(58).Width = 706
        dtFont(58).Font_090 = 111
        dtFont(58).Font_095 = 105
        dtFont(58).Font_100 = 100


        ' Row 59 breaks the 7-step sequence with a Width of 9999, but it repeats row 58's three
        ' Font values exactly, so the table ends with two rows holding the same Font values. Index
        ' 59 equals dtFont_Dara_Max_Entry. Slot 60 of the 61-slot dtFont array is not written here
        ' and keeps all four fields at zero.
        dtFont(59).Width = 9999
        dtFont(59).Font_090 = 111
        dtFont(59).Font_095 = 105
        dtFont(59).Font_100 = 100

        '共通変数の初期設定

        '開始時間の取得
        dcProgram_Time_Start = System.DateTime.Now

        '実行時間の取得
        dcProgram_YyyyMmDd = Year(wcTime_Now) & "年" & Month(wcTime_Now) & "月" & DateAndTime.Day(wcTime_Now) & "日"
        ' Converts the DayOfWeek enum to its integer value, from 0 for Sunday through 6 for
        ' Saturday.
        wiWeek = CInt(wcTime_Now.DayOfWeek)
        ' Each Case label compares that integer against a DayOfWeek member, which converts to the
        ' same 0–6 value. All seven days have a branch, so a suffix is always appended. Month and
        ' day are not zero-padded: a Wednesday in month 3, day 5 produces text ending in 3月5日（水）,
        ' so the string length changes with the date.
        Select Case wiWeek

            ' Each suffix is one weekday kanji inside full-width parentheses. Code that parses
            ' dcProgram_YyyyMmDd must expect these full-width characters, not ASCII brackets.
            Case DayOfWeek.Sunday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（日）"
            Case DayOfWeek.Monday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（月）"
            Case DayOfWeek.Tuesday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（火）"
            Case DayOfWeek.Wednesday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（水）"
            Case DayOfWeek.Thursday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（木）"
            Case DayOfWeek.Friday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（金）"
            Case DayOfWeek.Saturday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd & "（土）"

        End Select

        '実行ログインユーザモードを取得
        dcProgram_User_Name = System.Windows.Forms.SystemInformation.UserName

        'ホスト名を取得
        dcProgram_Host_Name = System.Net.Dns.GetHostName

        Exit Sub

    End Sub

    '短期表示用wORK
    Structure DUmmy_dtShort

        '使用可否
        Dim Status As Char

        '表示トップ
        Dim Top As Short

        '表示左位置
        Dim Left As Short

        '表示項目幅
        Dim Width As Short

        '呼出プロシジャ
        Dim Coll_Proc As String

        '表示メッセージ
        Dim Msg As String

    End Structure

    ''' <summary>
    ''' One row of the dtFont table. All four fields are Short, which holds the largest value stored
    ''' in the table, 9999, with room to spare.
    ''' </summary>
    Structure Dmy_Index_Data
        Dim Width As Short
        Dim Font_090 As Short
        Dim Font_095 As Short
        Dim Font_100 As Short
    End Structure

    '履歴ファイル管理情報
    Structure Dummy_History_Data

        'No
        Dim Entry As Short

        '拡張子ポインター
        '拡張子グループ(dtExtension_Index)の何番目のレコードか
        '使用されている拡張機能項目をレコード番号でコールするために必要
        Dim Ext_Entry As Short

        'インデックスデータ管理種類
        Dim Index_Type As Char

        '開始日時
        Dim Access_Date As Date

        'ファイル種類
        Dim Type As Char

        'Watcher区分
        Dim ID As Char

        'ファイル再構成ステータス
        '未使用
        Dim Status As Char

        'Accessモード
        Dim Access_Mode As String

        'ファイルパス
        Dim Path As String

    End Structure


    'フォルダー情報構造体
    Structure Dummy_History_Folder

        '開始日付
        Dim Access_Date As DateTime

        'ファイル種類
        Dim Type As Char

        'ファイル再構成ステータス
        '未使用
        Dim Status As Char

        'フォルダー(パス)
        Dim Path As String

    End Structure
    'フォルダーテーブル用
    Structure Dummy_Watcher_Data
        ''' <summary>
        ''' A label string followed by 17 Int64 counters. This structure is the type of
        ''' dcProgram_Count, dcProgram_Count_Save and dcProgram_Count_Sum. Because it is a value
        ''' type, assigning one of those fields to another copies every counter instead of sharing
        ''' them.
        ''' </summary>
        Dim Watcher_Data As String
        Dim File_Out As Int64
        ''' <summary>
        ''' Changed, Created, Deleted and Renamed each have an _Out partner here and a History_
        ''' counterpart further down, giving three counters per event kind. Being Int64, these
        ''' totals have a range far larger than any smaller integer type.
        ''' </summary>
        Dim Changed As Int64
        Dim Changed_Out As Int64
        Dim Created As Int64
        Dim Created_Out As Int64
        Dim Deleted As Int64
        Dim Deleted_Out As Int64
        Dim Renamed As Int64
        Dim Renamed_Out As Int64
        Dim Data_Input As Int64
        Dim Data_Output As Int64
        Dim History_Changed As Int64
        Dim History_Created As Int64
        Dim History_Deleted As Int64
        Dim History_Renamed As Int64
        Dim Data_Error As Int64
        Dim Buff_Skip As Int64
    End Structure
    'Watcher
    '監視フォルダー
    Structure Dummy_Watcher_Folder
        'フォルダーがあるか
        '現在未使用
        Dim Check As Char
        '対象監視が終了していないよぅのフラグとして使用
        Dim Status As Char
        'サブフォルダー監視
        Dim Sub_Folder As Char
        'ファイル指定 
        Dim File_Mode As Char
        '対象件数
        Dim Access_Count As Int64
        '出力件数
        Dim Output_Count As Int64
        '変更件数
        Dim Changed_Count As Int64
        '作成件数
        Dim Created_Count As Int64
        '移動件数
        Dim Renamed_Count As Int64
        '削除件数
        Dim Deleted_Count As Int64
        'エラー件数
        Dim Error_Count As Int64
        'イベントバッファサイズ最大値
        Dim Buffer As Integer
        'フォルダーパス 
        Dim Path As String
    End Structure
    'ファイル一覧作成用ファイル
    Structure Dummy_Watcher_List
        '開始日時
        Dim Access_Date As Date
        'ファイル種類
        Dim Type As Char
        'ファイル指定
        Dim File_Mode As Char
        'アクセスモード
        Dim Access_Mode As String
        '拡張子
        Dim File_Kaku As String
        'フォルダーパス
        Dim Path As String
        'フォルダーパス
        Dim Old_Path As String
    End Structure
    'Watcherログ一時保存用ワーク
    Structure Dummy_Watcher_Log
        'Watcherプロシジャーエントリー
        Dim Entry As Int16
        'プログラム名とプロシジャー名
        Dim Title As String
        '時間
        Dim Time As String
        'ログメッセージ
        Dim Log As String
    End Structure
    'プロセス一覧表示用データ名
    Structure Dummy_Watcher_Processes
        'プロセス取得時間
        Dim Time As String
        ''' <summary>
        ''' Only the two priorities, the handle count and the process ID are numeric. The start
        ''' time, the CPU, user and total times, and every memory size are held as String. They are
        ''' therefore stored already formatted and must be parsed before any arithmetic or numeric
        ''' sort.
        ''' </summary>
        Dim Base_Priority As Integer
        Dim Class_Priority As Integer
        Dim Handle_Count As Int16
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
    'スキップフォルダー
    Structure Dummy_Watcher_Skip
        'フォルダーがあるか
        '現在未使用
        Dim Check As Char

        'イベントの種類
        Dim Type As Char

        '対象監視が終了していないよぅのフラグとして使用
        Dim Status As Char

        '破棄対象確認区分
        Dim Mode As Char


        '曜日日付
        Dim Day_Date As Short
        '時間From
        Dim Time_From As Date
        '時間To
        Dim Time_To As Date

    End Structure

    '時間設定テーブル用
    Structure Dummy_Watcher_Time

        '時間From
        Dim Time_From As String
        '時間To
        Dim Time_To As String

    End Structure


    '拡張子ウインド処理テーブル
    '01.共通ファイル
    Structure Dummy_dtExtension_Data
        'No
        Dim Entry As Short

        '選択対象
        Dim Check As Char

        '状況確認用
        Dim Status As Char

        'データモード
        '外部プロセス(EXE
        Dim Mode As Char

        'オペランドモード
        '0:ファイル名が先頭
        '1:パスが先頭
        Dim Operand_Mode

        '拡張子
        Dim Kaku As String

        '実行モジュール/プログラム
        Dim Program As String

        'プログラムのパス
        Dim Path As String

        'オペランド
        Dim Operand As String

        'コメント
        Dim Comment As String

    End Structure

    '02.拡張子グループワーク
    Structure Dummy_dtExtension_Index

        'No
        Dim Entry As Short

        '拡張子
        Dim Kaku As String

        '開始ポインター
        '拡張子データグループのentryが何処からスタートしているのか
        '拡張子を新規登録する場合にのための場所を特定するために使用
        Dim Start_Entry As Short

        '終了ポインター
        '拡張子データグループのentryが何処まであるのか
        '拡張子を新規登録する場合にのための場所を特定するために使用
        Dim Ended_Entry As Short

    End Structure

    '03.拡張子グループワーク
    Structure Dummy_dtExtension_Win

        'No 'dtExtension_index
        Dim Entry As Short

        '拡張子  dtExtension_index
        Dim Kaku As String

        'データモード dtExtension_data の参照モード
        Dim Mode As Char

        '使用可否 未使用
        Dim Status As Char

        '画面表示用コメント
        Dim Comment As String

    End Structure

    ''' <summary>
    ''' Pairs a single-character name with an image. dtIcon_ABC holds these, and the Char name fits
    ''' exactly one letter of dtIcon_ABC_Name_Char.
    ''' </summary>
    Structure Icon_ABC
        Dim Name As Char
        Dim Image As Drawing.Image
    End Structure

    ''' <summary>
    ''' The same pairing as Icon_ABC, but with a String name, so an entry can be keyed by a name
    ''' longer than one character. dtFolder_Icon holds these.
    ''' </summary>
    Structure Icon_Folder
        Dim Name As String
        Dim Image As Drawing.Image
    End Structure


    ''' <summary>
    ''' The identity values are Public fields rather than constants, so any code in the project can
    ''' reassign them at run time. Version and revision are Strings, which keeps leading zeros such
    ''' as "02" and "00" that a number would drop.
    ''' </summary>
    Public dcProgram_Name As String = "Access_History"                                         'プログラム名称
    Public dcProgram_Version As String = "02"                                                  'バージョン
    Public dcProgram_Revision As String = "00"                                                 'レビジョン
    ''' <summary>
    ''' These start at 1. The registry-side dcProgram_Reg_Key_Version and dcProgram_Reg_Key_Number
    ''' start at 0, so the two pairs differ until other code assigns the registry values.
    ''' </summary>
    Public dcProgram_key_Version As Int16 = 1                                                  'キー情報バージョン
    Public dcProgram_key_Number As Int16 = 1                                                   'キー情報番号
    Public dcProgram_Copyright As String = "< Copyright(C) 2022 DRANENOR > "                       'コピーライト
    Public dcProgram_Mail As String = "< mail : support@mail.example >"                        'メールアドレス

    '情報種類
    Public dtProgram_General_use_Ver As Int16 = 23                                             '汎用版
    Public dtProgram_General_use_Reg As Int16 = 4                                              '汎用版
    Public dtProgram_General_use_Lic As Int16 = 12                                             '汎用版
    Public dtProgram_Upgrade_use_Ver As Int16 = 26                                             '上位版
    Public dtProgram_Upgrade_use_Reg As Int16 = 23                                             '上位版
    Public dtProgram_Upgrade_use_Lic As Int16 = 12                                             '上位版
    Public dtProgram_Extended_use_Ver As Int16 = 7                                             '拡張子
    Public dtProgram_Extended_use_Reg As Int16 = 31                                            '拡張子
    Public dtProgram_Extended_use_Lic As Int16 = 6                                             '拡張機能

    '共通情報
    Public dcProgram_Msg_Title As String                                                       'メッセージタイトル
    ''' <summary>
    ''' These and the common fields after them have no initializer. Strings start as Nothing,
    ''' integers as 0, and dtProgram_Point as (0, 0) until other code sets them.
    ''' </summary>
    Public dcProgram_Msg_User As String
    Public dcProgram_Msg_Version As String
    Public dtProgram_Process As Integer
    Public dtProgram_Process_ID As Integer
    Public dtProgram_Point As Point
    ''' <summary>
    ''' These registry subkey strings start as Nothing. dcProgram_Reg_Key, declared further down,
    ''' holds the program's base key path and is written without a leading backslash.
    ''' </summary>
    Public drProgram_Version_OpenSubKey As String
    Public drProgram_Option_OpenSubKey As String
    Public drProgram_Color_OpenSubKey As String
    Public drProgram_Count_OpenSubKey As String
    ''' <summary>
    ''' The start-up Sub sets this to the year, month and day joined with 年, 月 and 日, followed by a
    ''' bracketed weekday. It is Nothing before that Sub runs.
    ''' </summary>
    Public dcProgram_YyyyMmDd As String                                                        '実行日付
    Public dcProgram_Proc_Date As String
    Public dcProgram_Proc_Time As String
    ''' <summary>
    ''' The start-up Sub fills this from SystemInformation.UserName, the name of the user running
    ''' the process.
    ''' </summary>
    Public dcProgram_User_Name As String                                                       'ログインユーザ名
    ''' <summary>
    ''' The start-up Sub fills this from Dns.GetHostName, the local computer's host name.
    ''' </summary>
    Public dcProgram_Host_Name As String                                                       'ホスト名
    Public dcProgram_Mode As String
    Public dcProgram_Proc_Form As String
    Public dcProgram_Proc_Private As String
    Public dcProgram_Proc_PrivateSub As String
    Public dcProgram_Time_Now As Date
    Public dcProgram_Time_Msg As String
    Public dcProgram_Home_Dir As String
    Public dcProgram_Home_Dir_Len As Int16

    '制御関係
    Public dtProgram_Process_Check As Int16 = 30                                               'プロセス状況確認ループ数
    ''' <summary>
    ''' This pause is an Int16 count of milliseconds, so it can be at most 32767 ms. With the check
    ''' count of 30 above, 30 pauses of 1000 ms add up to about 30 seconds.
    ''' </summary>
    Public dtProgram_Process_Sleep_Time As Int16 = 1000                                        '1秒（プロセス状況確認停止時間）

    'レジストリーキー情報
    Public dcProgram_Reg_Key As String = "Software\Access_History"                             'プログラムキー名
    ''' <summary>
    ''' The registry version and revision are two-character strings, like the program's own version
    ''' fields, so leading zeros survive. The registry pair starts at "00".
    ''' </summary>
    Public dcProgram_Reg_Version As String = "00"                                              'レジストリーバージョン
    Public dcProgram_Reg_Revision As String = "00"                                             'レジストリーレビジョン
    Public dcProgram_Reg_Key_Version As Int16 = 0                                              'キー情報バージョン
    Public dcProgram_Reg_Key_Number As Int16 = 0                                               'キー情報番号
    Public dcProgram_Reg_Setup_Date As String = "yyyymmdd"                                     'セットアップ日時
    Public dcProgram_Reg_Mode As String = ""                                                   'セットアップモード
    Public dcProgram_Folder_Mode As String = ""                                                'フォルダーモード
    Public dcProgram_Cooperation_Mode As String = ""                                           '連携利用モード
    Public dcProgram_key_Status As String = ""                                                 'ステータスキー
    Public dcProgram_Reg_Master As Char = "0"c                                                 'レジストリーマスターキー
    Public dcProgram_Reg_Master_Key As String = "0000000000"                                   'レジストリーマスターキー
    Public dcProgram_Reg_Key_Count As Int16 = 0                                                'キー情報カウント

    '制御関係
    Public dcProgram_Protect_Index_Max_Entry As Int16 = 15                                     'Index最大数(保護秘
    ''' <summary>
    ''' Both switches are Int16. Test mode starts at 0 and debug mode starts at 1.
    ''' </summary>
    Public dcProgram_Test_Mode As Int16 = 0                                                    'テストモード
    Public dcProgram_Debag_Mode As Int16 = 1                                                   'デバッグモード
    Public dcProgram_Proc_Process_Data As String = ""                                          '処理対象データ
    ''' <summary>
    ''' The initializer gives this a value when the module's fields are first set up. The start-up
    ''' Sub then overwrites it with a fresh clock reading, so after that Sub it marks the Sub's own
    ''' run.
    ''' </summary>
    Public dcProgram_Time_Start As Date = DateTime.Now                                         '開始時間
    ''' <summary>
    ''' As an Int32 count of milliseconds, this tops out at 2,147,483,647 ms, about 24.8 days.
    ''' </summary>
    Public dcProgram_Time_ssss As Int32 = 0                                                    '作業時間ms

    'Help プログラム関係
    Public dcProgram_Help_Program As String = "\Access_History_Help.exe"                       'ヘルププログラムIDの画面もこいつが呼ぶ
    Public dcProgram_Help_Key As String = "\Access_History_Key_Help.exe"                       '申請画面用ヘルプ
    Public dcProgram_Help_Index As String = "\Access_History_Filer_Help.exe"                   'メニュー画面用ヘルプ
    Public dcProgram_Help_View As String = "\Access_History_View_Help.exe"                     '履歴参照プログラム用ヘルプ

    '履歴関連
    Public dcProgram_Histry_View As String = "Access_History_View.exe"                         '履歴参照プログラム名
    Public dcProgram_Histry_Menu As String = "Access_History_Filer.exe"                        '履歴参照プログラム名
    Public dcProgram_Histry_Merge As String = "Access_History_Merge.exe"                       '履歴参照プログラム名

    Public dcProgram_Histry_Aggregate As String = "Access_History_Aggregate.exe"               '履歴集約プログラム名
    Public dcProgram_Histry_Aggregate_View As String = "Access_History_Aggregate_View.exe"     '履歴集約参照プログラム名
    ''' <summary>
    ''' A bare file name for the aggregate parameter file, also without a leading backslash.
    ''' </summary>
    Public dcProgram_Histry_Aggregate_Param As String = "Access_History_Aggregate_Proc.Param"  '履歴集約参照プログラム用パラメータファイル名
    Public dcProgram_Histry_Index_Check As String = "Non_Proc"                                 '未処理チェック用キーワード
    ''' <summary>
    ''' These aggregate fields have no initializer. The strings start as Nothing, and
    ''' dcProgram_Histry_Aggregate_Time starts at Date's default minimum value.
    ''' </summary>
    Public dcProgram_Histry_Aggregate_Mode As String
    Public dcProgram_Histry_Aggregate_Menu As String
    Public dcProgram_Histry_Aggregate_Type As String
    Public dcProgram_Histry_Aggregate_Path As String
    Public dcProgram_Histry_Aggregate_File As String
    Public dcProgram_Histry_Aggregate_Time As Date

    '処理データ用PATH関係
    Public dcProgram_Proc_Dir As String = "\Proc"                                              '処理データ用
    Public dcProgram_History_Dir As String = "\History"                                        '履歴データパス
    ''' <summary>
    ''' These derived full paths start as Nothing and must be assigned before any code uses them.
    ''' </summary>
    Public dcProgram_History_Proc_Dir As String
    Public dcProgram_Proc_File_Dir As String
    Public dcProgram_History_Home_Dir As String
    Public dcProgram_History_File_Dir As String

    '履歴処理用
    Public dcProgram_History_Master_File As String = "History_Master.Master"                   'ヒストリーマスターファイル名
    Public dcProgram_History_Master_Folder As String = "Folder("                               'フォルダーデータ用キーワード
    Public dcProgram_History_Master_Path As String                                             'ヒストリーマスターPATH
    ''' <summary>
    ''' The old and summary master names share the base "History_Master_". Only the extension
    ''' strings ".Old_Master_" and ".Sum_Master_" tell the two kinds apart, and both extensions end
    ''' in an underscore.
    ''' </summary>
    Public dcProgram_History_Old_Master_File As String = "History_Master_"                     '履歴データ処理用マスター(マスターファイル名
    Public dcProgram_History_Old_Master_Exte As String = ".Old_Master_"                        '履歴データ処理用マスター(マスター拡張名
    Public dcProgram_History_Old_Master_Path As String                                         '履歴データ処理用マスター(マスターPATH
    Public dcProgram_History_Old_Master_Date As String                                         '履歴データ処理用マスター(マスター日付
    ''' <summary>
    ''' Integer number and entry counters for the old master, both starting at 0. The summary master
    ''' has a matching pair with the same starting values.
    ''' </summary>
    Public dcProgram_History_Old_Master_No As Integer = 0                                      '履歴データ処理用マスター(マスター名付No
    Public dcProgram_History_Old_Master_Entry As Integer = 0                                   '履歴データ処理用マスター(エントリー
    Public dcProgram_History_Sum_Master_File As String = "History_Master_"                     '履歴データ集約用マスター(マスターファイル名
    Public dcProgram_History_Sum_Master_Exte As String = ".Sum_Master_"                        '履歴データ集約用マスター(マスター拡張名
    Public dcProgram_History_Sum_Master_Path As String                                         '履歴データ集約用マスター(マスターPATH
    Public dcProgram_History_Sum_Master_Date As String                                         '履歴データ集約用マスター(マスター日付
    Public dcProgram_History_Sum_Master_No As Integer = 0                                      '履歴データ集約用マスター(マスター名付No
    Public dcProgram_History_Sum_Master_Entry As Integer = 0                                   '履歴データ集約用マスター(エントリー
    ''' <summary>
    ''' All three prefixes end in an underscore, so any text appended to them stays separated from
    ''' the prefix.
    ''' </summary>
    Public dcProgram_History_Process_File As String = "History_Data_Process_"                 '履歴データ処理用
    Public dcProgram_History_Accesss_Process_File As String = "History_Data_Access_"          'プログラム起動毎の処理中のファイル
    Public dcProgram_History_Accesss_Count_File As String = "History_Data_Count_"             '起動時に処理した内容の結果の記録用

    Public dcProgram_History_Write_Path As String                                             '履歴データ処理用PATH
    Public dcProgram_History_Count_Path As String                                             'Watcher_Count:ロググループPATH
    Public dcProgram_History_Proc_Path As String                                              '履歴データ処理用処理済みPATH
    Public dcProgram_History_Process_Path As String                                           '履歴データ処理用プロセス処理済みPATH
    ''' <summary>
    ''' An Int16 file number that starts at 0.
    ''' </summary>
    Public dcProgram_History_Process_File_NO As Int16 = 0                                     '履歴データ処理用ファイルナンバー

    Public dcProgram_Aggregate_Path As String                                                 '履歴データ処理用集約PATH
    ''' <summary>
    ''' The aggregate name ends in an underscore and its extension starts with a dot. Putting any
    ''' text between them gives one file name, such as History_Aggregate_X.History_Aggregate.
    ''' </summary>
    Public dcProgram_Aggregate_File As String = "History_Aggregate_"                          '履歴データ集約用ファイル名
    Public dcProgram_Aggregate_File_Ext As String = ".History_Aggregate"                     '履歴データ集約用拡張子
    ''' <summary>
    ''' An Int16 with no initializer, so it starts at 0.
    ''' </summary>
    Public dcProgram_Aggregate_File_Count As Int16                                            '履歴集約カウント
    ''' <summary>
    ''' This folder name also has a leading backslash, so it joins a home path the same way as the
    ''' other folder names.
    ''' </summary>
    Public dcProgram_Watcher_Dir As String = "\Watcher"                                       'Watcherデータパス
    Public dcProgram_Watcher_File_Dir As String
    ''' <summary>
    ''' Three .txt file names. None has a leading backslash.
    ''' </summary>
    Public dcProgram_Icon_File_Name As String = "Access_History_Lnk.txt"                      '起動ファイル管理
    Public dcProgram_Windows_Kaku_Name As String = "Extension_Windows_Data.txt"               '拡張子ファイル制御情報データファイル
    Public dcProgram_Extension_Data_Name As String = "Extension_Data.txt"                     '拡張機能用データ保管ファイル

    ''' <summary>
    ''' The Temp folder name has a leading backslash. The log name prefix below it ends in an
    ''' underscore, like the history prefixes.
    ''' </summary>
    Public dcProgram_Temp_Dir As String = "\Temp"                                             'ログファイル出力Dir
    Public dcProgram_Temp_Log_Name As String = "Access_History_Log_"                          'ログファイル名称
    Public dcProgram_Temp_File_Dir As String                                                  'ログファイル一時出力PATH
    Public dcProgram_Temp_Log_Path As String                                                  'ログファイル一時出力PATH
    Public dcProgram_Temp_Log_File As String                                                  'ログファイル一時出力ファイル名
    ''' <summary>
    ''' The restart count is 30, which its comment gives in seconds. The matching check counter
    ''' starts at 0.
    ''' </summary>
    Public dcProgram_ReStart_Count As Int16 = 30                                              '再起動カウント(秒
    Public dcProgram_ReStart_Check_Count As Int16 = 0                                         '再起動チェックカウント

    '処理件数記録用
    Public dcProgram_Count_Mode As Char = "N"c
    ''' <summary>
    ''' dcProgram_Count_Data(30) has 31 slots, 0 to 30, and the max entry is also 30, so index 30 is
    ''' a valid slot. The use counter starts at 0 and the mode at "N".
    ''' </summary>
    Public dcProgram_Count_Use_Entry As Int16 = 0
    Public dcProgram_Count_Use_Max_Entry As Int16 = 30
    Public dcProgram_Count_Data(30) As String

    '連携利用
    Public drCooperation_Mode As Char = "N"c
    ''' <summary>
    ''' The cooperation mode starts as "N" and the entry counter as 0.
    ''' </summary>
    Public drCooperation_Entry As Int16 = 0
    ''' <summary>
    ''' These hold the seven-letter text "Nothing", not the Nothing keyword. An Is Nothing test on
    ''' them is False, so a check for them must compare the text.
    ''' </summary>
    Public drCooperation_Data_01 As String = "Nothing"
    Public drCooperation_Data_02 As String = "Nothing"
    Public drCooperation_Data_03 As String = "Nothing"

    'ファイル処理関係
    Public dcProgram_File_Error As String                                                     'ヒューマンエラー処理用
    ''' <summary>
    ''' The file-error and delete-target strings have no initializer, so each starts as Nothing.
    ''' </summary>
    Public dcProgram_File_Error_Name As String                                                'ヒューマンエラー処理用
    Public dcProgram_File_Error_Mode As String                                                'ヒューマンエラー処理用
    Public dcProgram_File_Error_Path As String                                                'ヒューマンエラー処理用
    Public dcProgram_File_Error_Return As String                                              'ヒューマンエラー処理用
    Public dcProgram_File_Delete_Path As String                                               '削除対象ファイル
    Public dcProgram_File_Delete_Name As String                                               '削除対象ファイル

    ''' <summary>
    ''' Three separate counter structures. Because Dummy_Watcher_Data is a value type, copying
    ''' dcProgram_Count into dcProgram_Count_Save takes a snapshot that later increments to
    ''' dcProgram_Count do not change.
    ''' </summary>
    Public dcProgram_Count_Save As Dummy_Watcher_Data                                         '処理件数記録用ログ
    Public dcProgram_Count_Sum As Dummy_Watcher_Data                                          '処理件数記録用ログ
    Public dcProgram_Count As Dummy_Watcher_Data                                              '処理件数記録用ログ

    'フォルダー確保用
    Public dfDir_Info As IO.DirectoryInfo                                                    'フォルダー管理用receiving information on folder
    ''' <summary>
    ''' One shared DirectoryInfo slot and one shared FileInfo slot, both starting as Nothing.
    ''' Whichever code assigns one last decides what every other reader sees.
    ''' </summary>
    Public dfFile_Info As IO.FileInfo                                                        'フォルダー管理用receiving information on folder

    ''' <summary>
    ''' Point is a value type, so this starts at (0, 0).
    ''' </summary>
    Public dtMousePoint As Point
    'コマンド起動
    Public dcCommand_Entry As Int16 = 0
    Public dcCommand_Mode As String = ""
    ''' <summary>
    ''' The command error text starts as "Non Error" rather than as an empty string. A test for the
    ''' no-error state must compare against that text.
    ''' </summary>
    Public dcCommand_Error As String = "Non Error"
    Public dcCommand_Cmmand_Path As String = ""
    Public dcCommand_Cmmand_001 As String
    Public dcCommand_Cmmand_002 As String
    Public dcCommand_Cmmand_003 As String
    Public dcCommand_Cmmand_004 As String
    Public dtOption_Form_Value As Integer

    'オプション情報
    Public dtMode_Option_Select_10 As Integer = 0
    ''' <summary>
    ''' The option mode and form-geometry fields start at 0, and dtOption_Form_Status starts at
    ''' "INIT".
    ''' </summary>
    Public dtMode_Option_Select_11 As Integer = 0
    Public dtOption_Form_Top As Integer = 0
    Public dtOption_Form_Left As Integer = 0
    Public dtOption_Form_Width As Integer = 0
    Public dtOption_Form_Height As Integer = 0
    Public dtOption_Form_Status As String = "INIT"
    Public dtOption_Disply As Integer = 0
    Public dtOption_Image_Size As Integer = 0
    ''' <summary>
    ''' Like the cooperation fields, the folder and home-folder options default to the text
    ''' "Nothing", not to the Nothing keyword.
    ''' </summary>
    Public dtOption_Folder_01 As String = "Nothing"
    Public dtOption_Folder_02 As String = "Nothing"
    Public dtOption_Folder_03 As String = "Nothing"
    Public dtOption_Home_Dir As String = "Nothing"
    ''' <summary>
    ''' dtOption_Select_00 to dtOption_Select_130 are 131 separate Integer fields, not an array, so
    ''' code cannot loop over them by index. All start at 0 except these: 12, 20 and 61 start at 5;
    ''' 13 at 30; 25 at 2; 31, 32, 33 and 41 at 1; 39 at 10; 62 at 25; and 63 at 15.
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
    Public dtOption_Select_10 As Integer = 0
    Public dtOption_Select_11 As Integer = 0
    Public dtOption_Select_12 As Integer = 5
    Public dtOption_Select_13 As Integer = 30
    Public dtOption_Select_14 As Integer = 0
    Public dtOption_Select_15 As Integer = 0
    Public dtOption_Select_16 As Integer = 0
    Public dtOption_Select_17 As Integer = 0
    Public dtOption_Select_18 As Integer = 0
    Public dtOption_Select_19 As Integer = 0
    Public dtOption_Select_20 As Integer = 5
    Public dtOption_Select_21 As Integer = 0
    Public dtOption_Select_22 As Integer = 0
    Public dtOption_Select_23 As Integer = 0
    Public dtOption_Select_24 As Integer = 0
    Public dtOption_Select_25 As Integer = 2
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
    Public dtOption_Select_119 As Integer = 0
    Public dtOption_Select_120 As Integer = 0
    Public dtOption_Select_121 As Integer = 0
    Public dtOption_Select_122 As Integer = 0
    Public dtOption_Select_123 As Integer = 0
    Public dtOption_Select_124 As Integer = 0
    Public dtOption_Select_125 As Integer = 0
    Public dtOption_Select_126 As Integer = 0
    Public dtOption_Select_127 As Integer = 0
    Public dtOption_Select_128 As Integer = 0
    Public dtOption_Select_129 As Integer = 0
    Public dtOption_Select_130 As Integer = 0
    ''' <summary>
    ''' The option dates are kept as text rather than as Date values and start as empty strings. The
    ''' option counts and file numbers are Integers starting at 0.
    ''' </summary>
    Public dtOption_File_Date As String = ""
    Public dtOption_Proc_Date As String = ""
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

    'Windows画面処理系
    Public dcWindows_Size_Mode As Int16                                                       '画面サイズ
    ''' <summary>
    ''' Window sizes and positions are Int16, so each is limited to -32768 through 32767. All start
    ''' at 0.
    ''' </summary>
    Public dcWindows_Maximized_Height As Int16                                                '画面高さ最大
    Public dcWindows_Maximized_Width As Int16                                                 '画面横幅最大

    Public dcWindows_Max_Height As Int16                                                      '画面高さ最大
    Public dcWindows_Max_Width As Int16                                                       '画面横幅最大

    Public dcWindows_Top As Int16                                                             '画面開始位置上部
    Public dcWindows_Top_020 As Int16                                                         '画面開始位置上部
    Public dcWindows_Close_Top As Int16                                                       '画面開始位置上部(閉じた状態
    Public dcWindows_Left As Int16                                                            '画面開始位置左部
    Public dcWindows_Right As Int16                                                           '画面開始位置右部
    Public dcWindows_Height As Int16                                                          '画面枠
    Public dcWindows_Width As Int16                                                           '画面枠
    Public dcWindows_Form As String                                                           'フォーム
    Public dcWindows_Request As String                                                        'フォーム
    ''' <summary>
    ''' These Windows folder paths start as Nothing. Their trailing comments show only example
    ''' forms.
    ''' </summary>
    Public dtWindows_File_Desktop As String                                                   '<例>%USERPROFILE%\Desktop
    Public dtWindows_File_My_Documents As String                                              '<例>%USERPROFILE%\ドキュメント(My Documents)
    Public dtWindows_File_Root_Path As String                                                 'ルートパス
    Public dtWindows_File_User_Path As String                                                 'ユーザーディレクトリ
    Public dtWindows_File_UserProfile As String                                               '環境変数 "USERPROFILE" を取得

    'メッセージフォーム
    Public dsMsgDialog_Msg As String                                                           'メッセージ
    ''' <summary>
    ''' The dialog message and answer strings start as Nothing, and the mouse point starts at (0,
    ''' 0).
    ''' </summary>
    Public dsMsgDialog_Anser As String                                                           'メッセージ
    Public dsMsgDialog_Mouse_Point As Point                                                   'マウス状態

    'LOG保存領域
    Public dcLog_Save_Title As String
    ''' <summary>
    ''' The log buffer dcLog_Save_Data(501) has 502 slots, 0 to 501, against a max entry of 500.
    ''' dcLog_Save_Entry is Int16 while dcLog_Save_Count is Int64, so the running count can grow far
    ''' beyond the table size.
    ''' </summary>
    Public dcLog_Save_Log As String
    ''' <summary>
    ''' The log output mode starts as "N" and the save entry as 0.
    ''' </summary>
    Public dcLog_Output_Mode As Char = "N"c
    Public dcLog_Save_Entry As Int16 = 0
    Public dcLog_Save_Count As Int64 = 0
    Public dcLog_Save_Max_Entry As Int16 = 500
    Public dcLog_Save_Data(501) As Dummy_Watcher_Log

    'プロセス一覧表示用データテーブル
    Public dtProcess_Data_Read As Dummy_Watcher_Processes
    ''' <summary>
    ''' Read and edit copies of the process structure. As value types, assigning one to the other
    ''' copies every field, including all the preformatted strings.
    ''' </summary>
    Public dtProcess_Data_Edit As Dummy_Watcher_Processes
    Public dtProcess_Data_Title As String = "Access History Process Data"
    ''' <summary>
    ''' The process status starts as "N", the entry as 0 and the mode as "None". The title is fixed
    ''' text.
    ''' </summary>
    Public dtProcess_Data_Status As Char = "N"c
    Public dtProcess_Data_Entry As Int16 = 0
    Public dtProcess_Data_Mode As String = "None"


    'Watcherフォルダー監視外部テーブル
    Public dtWatcher_Folder_Form_Top As Int16 = 0
    ''' <summary>
    ''' The watcher folder form's geometry fields are all Int16 and start at 0.
    ''' </summary>
    Public dtWatcher_Folder_Form_Left As Int16 = 0
    Public dtWatcher_Folder_Form_Height As Int16 = 0
    Public dtWatcher_Folder_Form_Width As Int16 = 0
    Public dtWatcher_Folder_Form_Etc_Top As Int16 = 0
    Public dtWatcher_Folder_Form_Etc_Left As Int16 = 0
    ''' <summary>
    ''' The proc mode starts as "Start" and the loop mode as "Loop". The add form's mode starts as
    ''' "INIT" and its return flag as "N".
    ''' </summary>
    Public dtWatcher_Folder_Form_Proc_Mode As String = "Start"
    Public dtWatcher_Folder_Form_Loop_Mode As String = "Loop"
    Public dtWatcher_Add_Form_Mode As String = "INIT"
    Public dtWatcher_Add_Form_Top As Int16 = 0
    Public dtWatcher_Add_Form_Left As Int16 = 0
    Public dtWatcher_Add_Form_Heigh As Int16 = 0
    Public dtWatcher_Add_Form_Width As Int16 = 0
    Public dtWatcher_Add_Form_Return As Char = "N"c
    Public dtWatcher_Form_Open_Mode As String                                                 'オープンモード
    Public dtWatcher_Add_Form_Add_Path As String                                              '追加フォルダーパス
    ''' <summary>
    ''' The watcher request starts as "Ended". The buffer error, size and count fields start at 0.
    ''' </summary>
    Public dtWatcher_Proc_Request As String = "Ended"
    Public dtWatcher_Proc_Buffer_Error As Integer = 0
    Public dtWatcher_Proc_Buffer_Size As Integer = 0
    Public dtWatcher_Proc_Buffer_Count As Integer = 0
    ''' <summary>
    ''' dtWatcher_Proc_Type starts as ChrW(0), the null character. That is different from both a
    ''' space and an empty string.
    ''' </summary>
    Public dtWatcher_Proc_Type As Char = ChrW(0)
    ''' <summary>
    ''' Both wait flags start as "W".
    ''' </summary>
    Public dtWatcher_Proc_Buff_Wait As Char = "W"c
    Public dtWatcher_Proc_List_Wait As Char = "W"c
    ''' <summary>
    ''' The wait timer is the Int16 value 200.
    ''' </summary>
    Public dtWatcher_Proc_Wait_Timer As Int16 = 200
    Public dtWatcher_Proc_Change_Status As Char                                               '更新情報
    Public dtWatcher_Proc_Change_Path As String                                               '更新フルパス
    Public dtWatcher_Proc_Old_Path As String                                               　'更新フルパス
    Public dtWatcher_Proc_Change_Mode As String                                               '更新モード
    Public dtWatcher_Proc_Change_File_Name As String                                          '更新対象アプレ
    Public dtWatcher_Proc_Change_File_Kaku As String                                          '更新対象拡張子
    Public dtWatcher_Proc_Buffer_Error_File As String                                          'バッファーサイズエラー監視フォルダー
    ''' <summary>
    ''' An Int64 counter with no initializer, so it starts at 0.
    ''' </summary>
    Public dtWatcher_Proc_Wait_Count As Int64                                                 '間情報テーブルの使用情報

    ''' <summary>
    ''' The folder update mode starts as an empty string, the status as "N" and the use count as 0.
    ''' </summary>
    Public dtWatcher_Folder_Update_Mode As String = ""
    Public dtWatcher_Folder_Status As Char = "N"c
    Public dtWatcher_Folder_Use_Entry As Int16 = 0
    Public dtWatcher_Folder_Max_Entry As Int16 = 30
    ''' <summary>
    ''' dtWatcher_Folder and its Save twin are the same size: 32 slots, 0 to 31, against a max entry
    ''' of 30. Because the elements are structures, assigning a slot of one to the other copies all
    ''' its fields.
    ''' </summary>
    Public dtWatcher_Folder(31) As Dummy_Watcher_Folder
    Public dtWatcher_Folder_Save(31) As Dummy_Watcher_Folder
    Public dtWatcher_Folder_Date As String                                                    'フォルダー情報の作成時間
    Public dtWatcher_Folder_Error As String                                                   'エラー報内容
    Public dtWatcher_Folder_Error_Message As String                                           'エラーメッセージ
    Public dtWatcher_Folder_Error_Entry As Int16                                               '使用可能情報テーブルの使用情報
    Public dtWatcher_Folder_Activ_Entry As Int16                                               '使用可能情報テーブルの使用情報
    Public dtWatcher_Folder_Check_Entry As Int16                                               '使用可能情報テーブルの使用情報
    Public dtWatcher_Folder_Entry As Int16                                                     '使用可能情報テーブルの使用情報
    ''' <summary>
    ''' Edit and dump working copies, each a standalone structure that shares nothing with the table
    ''' slots.
    ''' </summary>
    Public dtWatcher_Folder_Edit As Dummy_Watcher_Folder                                      '使用可能フォルダーワーク情報
    Public dtWatcher_Folder_Dump As Dummy_Watcher_Folder                                      '使用可能フォルダーワーク情報
    Public dtWatcher_Folder_Save_Time As String                                               '使用可能フォルダーワーク

    Public dtWatcher_Skip_Update_Mode As String = ""
    Public dtWatcher_Skip_Status As Char = "N"c
    ''' <summary>
    ''' The skip table's use count starts at 0 and its max entry is 15. Sub_Folder starts as "N".
    ''' </summary>
    Public dtWatcher_Skip_Use_Entry As Int16 = 0
    Public dtWatcher_Skip_Max_Entry As Int16 = 15
    Public dtWatcher_Skip_Sub_Folder As Char = "N"c
    ''' <summary>
    ''' Both skip arrays have 17 slots, 0 to 16, against a max entry of 15.
    ''' </summary>
    Public dtWatcher_Skip(16) As Dummy_Watcher_Skip
    Public dtWatcher_Skip_Save(16) As Dummy_Watcher_Skip
    Public dtWatcher_Skip_Error As String                                                     'エラー報内容
    Public dtWatcher_Skip_Entry As Int16                                                       'スキップフォルダーテーブルの使用情報
    Public dtWatcher_Skip_Edit As Dummy_Watcher_Skip                                          'スキップフォルダーワーク情報
    Public dtWatcher_Skip_Dump As Dummy_Watcher_Skip                                          'スキップフォルダーワーク情報

    ''' <summary>
    ''' The time check text starts as "Skip".
    ''' </summary>
    Public dtWatcher_Time_Check As String = "Skip"
    Public dtWatcher_Time_Use_Entry As Int16 = 0
    Public dtWatcher_Time_Max_Entry As Int16 = 20
    ''' <summary>
    ''' dtWatcher_Time has 32 slots, 0 to 31, but its max entry is 20. That leaves slots 21 to 31
    ''' above the limit.
    ''' </summary>
    Public dtWatcher_Time(31) As Dummy_Watcher_Time
    Public dtWatcher_Time_Entry As Int16                                                       '時間情報テーブルの使用情報
    Public dtWatcher_Time_Dump As Dummy_Watcher_Time                                           '時間情報ワーク情報

    Public dtWatcher_List_Update_Mode As String = ""
    Public dtWatcher_List_File_Out_Count As Integer = 0
    Public dtWatcher_List_Use_Entry As Int16 = 0
    Public dtWatcher_List_Save_Use_Entry As Int16 = 0
    Public dtWatcher_List_Copy_Use_Entry As Int16 = 0
    Public dtWatcher_List_Use_Mode As Int16 = 0
    ''' <summary>
    ''' dtWatcher_List_Use_Max_Entry is 300 and dtWatcher_List_Max_Entry is 310, leaving 10 entries
    ''' between the two limits. Each of the three list arrays below has 312 slots, 0 to 311.
    ''' </summary>
    Public dtWatcher_List_Use_Max_Entry As Int16 = 300
    Public dtWatcher_List_Max_Entry As Int16 = 310
    Public dtWatcher_List_Sub_Folder As Char = "N"c
    ''' <summary>
    ''' List, Save and Copy have identical bounds, so one index addresses the same position in all
    ''' three.
    ''' </summary>
    Public dtWatcher_List(311) As Dummy_Watcher_List
    Public dtWatcher_List_Save(311) As Dummy_Watcher_List
    Public dtWatcher_List_Copy(311) As Dummy_Watcher_List
    Public dtWatcher_List_Data_Check As Char                                                  '十分情報チェック用
    Public dtWatcher_List_Home_Path_Check As Char                                             'ホームパス情報
    Public dtWatcher_List_Error As String                                                     'ファイル一覧作成用ファイル
    Public dtWatcher_List_Status As Char                                                      'ファイル一覧作成用ファイル
    Public dtWatcher_List_Entry As Int16                                                       'Watcher一覧がこの関数内で何会目にコールされたか？
    Public dtWatcher_List_Proc_Entry As Int16                                                  'Watcher一覧がこの関数内で何会目にコールされたか？
    Public dtWatcher_List_Save_Entry As Int16                                                  'Watcher一覧がこの関数内で何会目にコールされたか？
    Public dtWatcher_List_Copy_Entry As Int16                                                  'Watcher一覧がこの関数内で何会目にコールされたか？
    Public dtWatcher_List_Copy_Proc_Entry As Int16                                             'Watcher一覧がこの関数内で何会目にコールされたか？
    Public dtWatcher_List_Edit As Dummy_Watcher_List                                          'Watcher一覧用ワーク
    Public dtWatcher_List_Add As Dummy_Watcher_List                                           'Watcher一覧用ワーク
    Public dtWatcher_List_Dump As Dummy_Watcher_List                                          'Watcher一覧用ワーク
    ''' <summary>
    ''' dtWatcher_List_Init starts with every field at its default: Nothing strings, ChrW(0)
    ''' characters and Date's minimum value.
    ''' </summary>
    Public dtWatcher_List_Init As Dummy_Watcher_List                                          'Watcher一覧用ワーク

    '履歴管理テーブル用
    Public dtHistory_Form_Help_Mode As String = "Init"
    ''' <summary>
    ''' The left point starts at 180. The help, init and icon-click modes start as "Init", the menu
    ''' and select modes as "None", the ended mode as "NO", the form mode as "O", the file status as
    ''' "N", and the select count as 0.
    ''' </summary>
    Public dtHistory_Form_Left_Point As Int16 = 180
    Public dtHistory_Form_Init_Mode As String = "Init"
    Public dtHistory_Form_Icon_Click As String = "Init"
    Public dtHistory_Form_Menu_Mode As String = "None"
    Public dtHistory_Form_Select_Mode As String = "None"
    Public dtHistory_Form_Ended_Mode As String = "NO"
    Public dtHistory_Form_Mode As Char = "O"c
    Public dtHistory_File_Status As Char = "N"c
    Public dtHistory_Select_Count As Integer = 0
    ''' <summary>
    ''' These form position and size fields are Int16 with no initializer, so they start at 0.
    ''' </summary>
    Public dtHistory_Form_Top As Int16                                                         '画面位置(上
    Public dtHistory_Form_Left As Int16                                                        '画面位置(左
    Public dtHistory_Form_Right_Point As Int16                                                 '画面位置(右
    Public dtHistory_Form_Height As Int16                                                      '画面高さ
    Public dtHistory_Form_Width As Int16                                                       '画面幅
    Public dtHistory_Form_Etc_Top As Int16                                                     '補助画面トップ位置
    Public dtHistory_Form_Etc_Left As Int16                                                    '補助画面左位置
    Public dtHistory_Form_Proc_Mode As String                                                 'プロセスモード
    Public dtHistory_Form_Loop_Mode As String                                                 'ループチェックモード
    Public dtHistory_Form_Start_Mode As String
    Public dtHistory_Form_Index_Proc As String                                                '処理実行モード
    Public dtHistory_Form_Index_Marge As String                                               '読込実行モード
    Public dtHistory_Form_Index_Mode As String                                                '処理実行モード
    Public dtHistory_Merge_Form_Mode As String                                                '処理実行モード
    Public dtHistory_Merge_Form_Folder_Entry As Int16                                          'フォルダーカウント
    Public dtHistory_Merge_Form_Proc_Entry As Int16                                            'マージカウント
    Public dtHistory_File_Sum_File_Entry As Int16
    Public dtHistory_File_Error As String                                                     'エラー処理用フィールド
    Public dtHistory_Add_Path As String                                                       '追加処理用フィールド

    '履歴処理対応フォルダーPATH
    Public dtHistory_Folder_Entry As Int16 = 0
    ''' <summary>
    ''' The sort and use counters start at 0.
    ''' </summary>
    Public dtHistory_Folder_Sort_Entry As Int16 = 0
    Public dtHistory_Folder_Use_Entry As Int16 = 0
    ''' <summary>
    ''' dtHistory_Folder(501) has 502 slots, 0 to 501, against a max entry of 500. The aggregate
    ''' folder table below repeats the same sizes.
    ''' </summary>
    Public dtHistory_Folder_Max_Entry As Int16 = 500
    Public dtHistory_Folder(501) As Dummy_History_Folder
    Public dtAggregate_Folder_Entry As Int16 = 0
    Public dtAggregate_Folder_Use_Entry As Int16 = 0
    Public dtAggregate_Folder_Max_Entry As Int16 = 500
    ''' <summary>
    ''' This table has the same element type and bounds as dtHistory_Folder, so a slot can be
    ''' assigned directly from one table to the other.
    ''' </summary>
    Public dtAggregate_Folder(501) As Dummy_History_Folder
    ''' <summary>
    ''' Standalone folder structures for reading, editing, master, adding and dumping. Each
    ''' assignment into one of them copies the fields.
    ''' </summary>
    Public dtHistory_Folder_Read As Dummy_History_Folder                                      'フォルダー読込用テーブル
    Public dtHistory_Folder_Edit As Dummy_History_Folder                                      'フォルダー整理用テーブル
    Public dtHistory_Folder_Mast As Dummy_History_Folder                                      'フォルダー整理用テーブル
    Public dtHistory_Folder_Add As Dummy_History_Folder                                       'フォルダー追加用テーブル
    Public dtHistory_Folder_Dump As Dummy_History_Folder                                      'フォルダー編集用テーブル
    Public dtAggregate_Folder_Read As Dummy_History_Folder                                      'フォルダー編集用テーブル

    '履歴検索対象index(拡張子)情報テーブル
    Public dtHistory_Data_Index_Sort As String = "No"
    ''' <summary>
    ''' The sort flag starts as "No" and the entry counters start at 0.
    ''' </summary>
    Public dtHistory_Data_Entry As Int16 = 0
    Public dtHistory_Data_Use_Entry As Int16 = 0
    Public dtHistory_Data_Save_Entry As Int16 = 0
    Public dtHistory_Data_Save_Use_Entry As Int16 = 0
    Public dtHistory_Data_Proc_Entry As Int16 = 0
    Public dtHistory_Data_BackUp_Start_Entry As Int16 = 0
    ''' <summary>
    ''' This Char has no initializer, so it starts as ChrW(0).
    ''' </summary>
    Public dtHistory_Data_Check As Char                               　　　　　　　　　　　　 '検索条件
    Public dtHistory_Data_Index_File As String                                                '履歴検索対象(ファイル名)
    Public dtHistory_Data_Index_Kaku As String                                                '履歴検索対象(拡張子
    Public dtHistory_Data_Index_Select As String                                              '拡張子チェック(ファイル参照)
    Public dtHistory_Data_Folder_Entry As Int16                                                'ここでフォルダーPATHを処理していた潜在番号を特定
    Public dtHistory_Data_Folder_Path As String                                               'ここでフォルダーPATHを処理していた潜在番号を特定

    ''' <summary>
    ''' These three Int16 fields hold the start, end and count of an extracted range, and all start
    ''' at 0.
    ''' </summary>
    Public dtHistory_Data_Start_Entry As Int16                                                '土地訳の抽出した最初の場所
    Public dtHistory_Data_Ended_Entry As Int16                                                '土地訳の抽出した最後の場所
    Public dtHistory_Data_Use_Count As Int16                                                  '土地訳の抽出した件数

    '画面実行キー
    Public dtHistory_Menu_Ksy_Mode As String = ""
    ''' <summary>
    ''' The menu and aggregate key modes start as empty text. Their form geometry fields are Int16
    ''' starting at 0.
    ''' </summary>
    Public dtHistory_Aggregate_Ksy_Mode As String = ""
    Public dtHistory_Menu_Form_Top As Int16                                                    '画面表示座標
    Public dtHistory_Menu_Form_Left As Int16                                                   '画面表示座標
    Public dtHistory_Menu_Form_Height As Int16                                                 '画面表示幅
    Public dtHistory_Menu_Form_Width As Int16                                                  '画面表示幅
    Public dtHistory_Aggregate_Form_Top As Int16                                              '画面表示座標
    Public dtHistory_Aggregate_Form_Left As Int16                                             '画面表示座標
    Public dtHistory_Aggregate_Form_Height As Int16                                           '画面表示幅
    Public dtHistory_Aggregate_Form_Width As Int16                                            '画面表示幅
    Public dtHistory_Aggregate_Form_Path As String                                            '履歴データ処理用集約PATH

    'index表示用
    Public dtHistory_Index_Top As Int16                                                        'ピクチャーTOP
    Public dtHistory_Index_Top_Next As Int16                                                   'ピクチャーTOP
    Public dtHistory_Index_Text_Count As Int16                                                'ピクチャー表示用
    ''' <summary>
    ''' The index display width starts at 560. The other index display fields start at 0.
    ''' </summary>
    Public dtHistory_Index_Width As Int16 = 560                                                'ピクチャー表示用
    Public dtHistory_Index_S_Height As Int16                                                   'ピクチャー表示用
    Public dtHistory_Index_M_Height As Int16                                                   'ピクチャー表示用

    '履歴検索
    Public dtParam_Read_List As Int16                                                          '検索データ１
    Public dtParam_Read_Group As Int16                                                         '検索データ１
    Public dtParam_Check_Error As Int16                                                        '検索データ１
    Public dtParam_Data_Anchor As Char                                                         '検索データ１
    Public dtParam_Data_Path As String                                                         '検索データ１
    ''' <summary>
    ''' The make mode starts at 0. The other search fields have no initializer.
    ''' </summary>
    Public dtParam_Make_Mode As Int16 = 0                                                      '検索データ１

    ''' <summary>
    ''' The main form mode starts as "PROC", the return as "TERM" and the close flag as "O". The
    ''' height field uses the df prefix while its neighbours use dt.
    ''' </summary>
    Public dtMain_Form_Mode As String = "PROC"
    Public dtMain_Form_Return As String = "TERM"
    Public dtMain_Form_Close As Char = "O"c                                               'Ｏ:TERM用
    Public dtMain_Form_Top As Int16                                                            '画面位置(上
    Public dtMain_Form_Left As Int16                                                           '画面位置(左
    Public dfMain_Form_Height As Int16                                                         '画面高さ
    Public dtMain_Form_Width As Int16                                                          '画面幅
    ''' <summary>
    ''' The ETC text count and width are Int16 fields starting at 0.
    ''' </summary>
    Public dtETC_Text_Count As Int16                                                           'ファイル詳細情報テキスト表示行
    Public dtETC_Text_Width As Int16                                                           'ファイル詳細情報テキスト表示行

    'メニュー用短期情報用
    Public dtMsgForm_Proc_Mode As String = ""
    ''' <summary>
    ''' The proc message starts as Nothing and its control value as 0. The proc mode above starts as
    ''' an empty string.
    ''' </summary>
    Public dtMsgForm_Proc_Msg As String                                                          'プロセスモード
    Public dtMsgForm_Proc_Msg_Control As Int16                                                 'メッセージ処理制御モード

    Public dtShort_Mag_Entry As Int16 = 0
    ''' <summary>
    ''' The short-message wait flag starts as "I", and the message max entry is 15.
    ''' </summary>
    Public dtShort_Wait As Char = "I"c
    Public dtShort_Msg_Max_Entry As Int16 = 15
    ''' <summary>
    ''' dtShort_Data has 17 slots, 0 to 16, against a max entry of 15.
    ''' </summary>
    Public dtShort_Data(16) As DUmmy_dtShort
    Public dtShort_Mag_Mode As String                                                          'プロセスモード
    Public dtShort_Mag_Top As Int16                                                            'コントロールID
    Public dtShort_Msg_Left As Int16                                                           'X座標
    Public dtShort_Msg_Width As Int16                                                          '
    Public dtShort_Msg_Call_Proc As String                                                     '呼出元プロシジャー
    Public dtShort_Mag As String                                                               'ツールチップ表示位置
    ''' <summary>
    ''' The remaining time and wait timer are Integers counted in milliseconds, both starting at 0.
    ''' </summary>
    Public dtShort_Mag_Time As Integer                                                         '残り時間ms
    Public dtShort_Mag_Wait_Timer As Integer                                                   'ウエイトタイマー
    Public dtShort_Msg_Loop As Int16                                                           'ループカウント

    'vtKey
    Public dtKey_form_Mode As Char = "T"c
    ''' <summary>
    ''' The key form mode starts as "T", the entry as 0, and the key text as Nothing.
    ''' </summary>
    Public dtKey_form_Entry As Int16 = 0
    Public dtKey_form_Key As String                                                            'キー情報


    '共通呼出キー
    Public dtLeft_Form_Proc_Mode As Char = "N"c
    ''' <summary>
    ''' dtLeft_Form_Menu(15) and dtLeft_Form_Image(15) each have 16 slots, 0 to 15. A max entry of
    ''' 15 is therefore itself a valid index.
    ''' </summary>
    Public dtLeft_Form_Max_Entry As Int16 = 15
    Public dtLeft_Form_Menu(15) As String
    ''' <summary>
    ''' This array has the same bounds as dtLeft_Form_Menu, so one index reaches a menu text and its
    ''' image number together.
    ''' </summary>
    Public dtLeft_Form_Image(15) As Short
    Public dtLeft_Form_Req_Top As Int16                                                        '参照元のleftメニューの座標Yを退避
    Public dtLeft_Form_Req_Left As Int16                                                       '参照元のleftメニューの座標Xを退避
    Public dtLeft_Form_Req_Menu_Entry As Int16                                                 '参照元のleftメニューのエントリーを退避
    Public dtLeft_Form_Call_Width As Int16
    Public dtLeft_Form_Height As Int16                                    　'Form高さ
    Public dtLeft_Form_Width As Int16                                                 　　　　 'Form幅
    Public dtLeft_Form_Entry As Int16
    Public dtLeft_Form_Select As Int16

    '画面処理キー
    Public dtFont_Dara_Entry As Int16
    ''' <summary>
    ''' dtFont_Dara_Max_Entry is 59, the last row the start-up Sub fills. dtFont(60) has 61 slots,
    ''' so slot 60 keeps zeros in all four fields.
    ''' </summary>
    Public dtFont_Dara_Max_Entry As Int16 = 59
    Public dtFont(60) As Dmy_Index_Data

    '--->>>dtExtension:処理
    '拡張子ウインド　トップ
    Public dtExtension_Form_Top As Int16
    ''' <summary>
    ''' The extension window position fields are Int16 with no initializer.
    ''' </summary>
    Public dtExtension_Form_Left As Int16

    '拡張子進化ウインド情報テーブル
    Public dtExtension_Win_Entry As Int16
    Public dtExtension_Win_Use_Entry As Int16
    ''' <summary>
    ''' The extension window table has 112 slots, 0 to 111, against a max entry of 110.
    ''' </summary>
    Public dtExtension_Win_Max_Entry As Int16 = 110
    Public dtExtension_Win(111) As Dummy_dtExtension_Win
    Public dtExtension_Win_Edit As Dummy_dtExtension_Win

    '拡張子進化インデックス(時系列順)情報テーブル
    Public dtExtension_Index_Entry As Int16 '新規
    ''' <summary>
    ''' The extension index table has 42 slots, 0 to 41, against a max entry of 40. The Short
    ''' Start_Entry and Ended_Entry fields in each slot hold indexes into dtExtension_Data.
    ''' </summary>
    Public dtExtension_Index_Max_Entry As Int16 = 40
    Public dtExtension_Index(41) As Dummy_dtExtension_Index

    '拡張子進化インデックス(検索開始位置)情報テーブル
    Public dtExtension_Index_Start_Entry As Int16

    '拡張子進化インデックス(選択)情報テーブル
    Public dtExtension_Index_Select_Entry As Int16

    '拡張子進化インデックス(検索終了位置)情報テーブル
    Public dtExtension_Index_Ended_Entry As Int16

    '拡張子進化インデックス(使用数)情報テーブル
    Public dtExtension_Index_Use_Entry As Int16

    ''' <summary>
    ''' A standalone working copy of one index entry.
    ''' </summary>
    Public dtExtension_Index_Edit As Dummy_dtExtension_Index

    '拡張子進化データ(検索コールする際の並び順)情報テーブル
    Public dtExtension_Data_Entry As Int16
    ''' <summary>
    ''' The extension data table has 602 slots, 0 to 601, against a max entry of 600. Those indexes
    ''' fit within the Short range used by the pointers that refer to them.
    ''' </summary>
    Public dtExtension_Data_Max_Entry As Int16 = 600
    Public dtExtension_Data(601) As Dummy_dtExtension_Data

    '拡張子進化データ(検索用の並び順)情報テーブル
    Public dtExtension_Sort_Entry As Int16

    '拡張子進化データ(チェック用の並び順)情報テーブル
    '拡張子ウインド:開始
    'dtExtension_Data_Check と dtExtension_Data_Select を統合
    Public dtExtension_Check_Entry As Int16

    '拡張子進化データ(選択処理)情報テーブル
    Public dtExtension_Select_Entry As Int16

    '拡張子進化データ(選択数)情報テーブル
    Public dtExtension_Select_Count As Int16

    '拡張子進化データ(処理を行なった外部プログラムEXE)情報テーブル
    Public dtExtension_Ext_Proc_Entry As Int16

    '拡張子進化データ(処理を行なったEXE)情報テーブル
    '（ExeDataテーブルから探し出した結果の配列番号）
    Public dtExtension_Exe_Select_Entry As Int16

    '拡張子進化データ(通番)情報テーブル
    Public dtExtension_Data_Use_Entry As Int16

    '拡張子処理用ワーク
    Public dtExtension_Data_Edit As Dummy_dtExtension_Data

    'ワーク
    Public dtExtension_Data_Dmy00 As Dummy_dtExtension_Data
    ''' <summary>
    ''' Two standalone working copies of an extension data entry.
    ''' </summary>
    Public dtExtension_Data_Dmy01 As Dummy_dtExtension_Data
    '<<<---dtExtension:処理
    Public piHelpForm_TopOpen As Short = 22
    ''' <summary>
    ''' The help form's opening position and size are Short: top 22, left 1000, height 780 and width
    ''' 960.
    ''' </summary>
    Public piHelpForm_LeftOpen As Short = 1000
    Public piHelpForm_Height As Short = 780
    Public piHelpForm_Width As Short = 960

    '右クリック対応用
    Public dtHelpForm_Mode As String    　　　　　　　　                                        'ヘルプから起動される子画面のクローズモード
    Public dtControl_Dbbag_Form As Char
    ''' <summary>
    ''' The debug counters are Int16 with no initializer, and the debug list string starts as
    ''' Nothing.
    ''' </summary>
    Public dtControl_Debag_Index_Entry As Int16                                                'デバック画面の未処理インデックス項目格納上限
    Public dtControl_Debag_Entry As Int16                                                      'デバック画面の未処理インデックス項目格納上限
    Public dtControl_Debag_List As String                                                      'デバック画面の未処理インデックス項目格納上限

    '====================================
    'ICON管理　汎用
    '====================================

    '汎用用
    Public dtABC_Icon_Kaku As String
    ''' <summary>
    ''' The icon ID and type are Chars starting as ChrW(0), and the icon number is an Int16 starting
    ''' at 0.
    ''' </summary>
    Public dtABC_Icon_Kaku_ID As Char
    Public dtABC_Icon_Type As Char
    Public dtABC_Icon_Number As Int16
    ''' <summary>
    ''' These four control images start as Nothing until other code assigns them.
    ''' </summary>
    Public dtControl_Icon_Check As Drawing.Image
    Public dtControl_Icon_Delete As Drawing.Image
    Public dtControl_Icon_Hold As Drawing.Image
    Public dtControl_Icon_Folder As Drawing.Image

    Public dtFolder_Icon_Entry As Int16 = 0
    ''' <summary>
    ''' dtFolder_Icon(10) has 11 slots, 0 to 10, while the last entry is 8.
    ''' </summary>
    Public dtFolder_Icon_Last_Entry As Int16 = 8
    Public dtFolder_Icon(10) As Icon_Folder

    Public dtIcon_ABC_Entry As Int16 = 0
    ''' <summary>
    ''' dtIcon_ABC(27) has 28 slots, 0 to 27. The last entry, 26, equals the number of letters in
    ''' dtIcon_ABC_Name_Char.
    ''' </summary>
    Public dtIcon_ABC_Last_Entry As Int16 = 26
    Public dtIcon_ABC_Name_Char As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Public dtIcon_ABC(27) As Icon_ABC

End Module

' Gathers the program's shared state into one module: constants for names, directory fragments and
' file-name prefixes, plus public variables that other code reads and writes directly. Most tables
' are fixed-size arrays of structures, each paired with separate counters for the maximum, used
' and selected entries, so array bounds and those counters must be kept in step by hand. Fields
' with no initializer take the language default (Nothing for strings and images, zero for
' numbers). Others start from marker text such as "N", "Init" or "Nothing". The single procedure
' stamps the start time, the date labels, the user name and the host name.
Imports System.IO

Module History_Module_Table


#Region "History_View_Program_Constant_Definition"


    ' ------------------------------------------------------------
    '   Program_Annotation
    ' ------------------------------------------------------------

    Public Const dcProgram_Name As String = "Access_History"
    ''' <summary>
    ''' Version and revision are string constants, so the leading zero in "02" and "00" survives
    ''' concatenation. As numbers the zero would be lost.
    ''' </summary>
    Public Const dcProgram_Version As String = "02"
    Public Const dcProgram_Revision As String = "00"

    ''' <summary>
    ''' These are the compile-time counterparts of dcProgram_Reg_Key_Version and
    ''' dcProgram_Reg_Key_Number, which are writable and start at 0 instead of 1.
    ''' </summary>
    Public Const dcProgram_key_Version As Short = 1
    Public Const dcProgram_key_Number As Short = 1

    ''' <summary>
    ''' The display text already includes its angle brackets and a trailing space, so callers can
    ''' append it without adding separators. It is a Const, so changing it needs a rebuild.
    ''' </summary>
    Public Const dcProgram_Copyright As String = "< Copyright(C) 2022 Sample Works > "
    Public Const dcProgram_Mail As String = "< mail : contact@mail.example >"

    ' ------------------------------------------------------------
    '   Program_Registry
    ' ------------------------------------------------------------

    Public Const dcProgram_Reg_Key As String = "Software\Access_History"

    ''' <summary>
    ''' Unlike the program version constants, these registry values are ordinary variables, so any
    ''' code can overwrite them at run time. They start as two-character text.
    ''' </summary>
    Public dcProgram_Reg_Version As String = "00"
    Public dcProgram_Reg_Revision As String = "00"

    Public dcProgram_Reg_Key_Version As Short = 0
    Public dcProgram_Reg_Key_Number As Short = 0

    ''' <summary>
    ''' The initial value is literal text, not the result of formatting a date. Nothing in this
    ''' module passes it to Format.
    ''' </summary>
    Public dcProgram_Reg_Setup_Date As String = "yyyymmdd"
    Public dcProgram_Reg_Mode As String = ""

    Public Const dcProgram_Folder_Mode As String = ""
    Public Const dcProgram_Cooperation_Mode As String = ""
    ''' <summary>
    ''' dcProgram_Folder_Mode and dcProgram_Cooperation_Mode above are constants, but this status is
    ''' writable. It starts as an empty string rather than Nothing.
    ''' </summary>
    Public dcProgram_key_Status As String = ""

    Public dcProgram_Reg_Master As Char = "0"
    Public dcProgram_Reg_Master_Key As String = "0000000000"
    Public Const dcProgram_Reg_Key_Count As Short = 0

    ''' <summary>
    ''' Declared Const, so it can serve as an array bound at compile time, as dcLog_Save_Max_Entry
    ''' and dtShort_Msg_Max_Entry do further down.
    ''' </summary>
    Public Const dcProgram_Protect_Index_Max_Entry As Short = 15 ' 19->15 2022/04/04

#End Region

#Region "History_View_Program_Variables_Definition"


    ' ------------------------------------------------------------
    '   dcProgram_Annotation
    ' ------------------------------------------------------------

    Public dcProgram_Time_Start As DateTime = DateTime.Now
    ''' <summary>
    ''' An integer companion to dcProgram_Time_Start. The initializer resets the DateTime, but it
    ''' never touches this field.
    ''' </summary>
    Public dcProgram_Time_ssss As Integer = 0

    ''' <summary>
    ''' String fields like these, with no initializer, hold Nothing rather than "" until they are
    ''' assigned. Code that reads Length or calls methods on them first must handle that.
    ''' </summary>
    Public dcProgram_Msg_Title As String
    Public dcProgram_Msg_Version As String
    Public dcProgram_Msg_User As String

    Public dtProgram_Process As Integer
    Public dtProgram_Process_ID As Integer

    ''' <summary>
    ''' Point is a structure, so this field starts at (0,0) and is never Nothing.
    ''' </summary>
    Public dtProgram_Point As Point
    ' ------------------------------------------------------------
    '   dcProgram_Registry
    ' ------------------------------------------------------------

    Public drProgram_Version_OpenSubKey As String
    ''' <summary>
    ''' These subkey strings start as Nothing. Nothing in this module assigns them.
    ''' </summary>
    Public drProgram_Option_OpenSubKey As String
    Public drProgram_Color_OpenSubKey As String
    Public drProgram_Count_OpenSubKey As String

    ''' <summary>
    ''' Despite the name, the initializer fills this with a human-readable label, not an eight-digit
    ''' yyyyMMdd string: year 年 month 月 day 日, then the weekday in full-width parentheses.
    ''' </summary>
    Public dcProgram_YyyyMmDd As String
    ''' <summary>
    ''' The initializer sets dtOption_Proc_Date, not this field. The user and host names below are
    ''' the two fields here that it does fill.
    ''' </summary>
    Public dcProgram_Proc_Date As String
    Public dcProgram_User_Name As String
    Public dcProgram_Host_Name As String

    ' ------------------------------------------------------------
    '   dcProgram_Date_Time
    ' ------------------------------------------------------------

    Public dcProgram_Time_Now As DateTime
    ''' <summary>
    ''' dcProgram_Time_Now is separate from dcProgram_Time_Start and is not set by the initializer.
    ''' </summary>
    Public dcProgram_Time_Msg As String

    ' ------------------------------------------------------------
    '   dcProgram_Directory return
    ' ------------------------------------------------------------

    Public dcProgram_Home_Dir As String

    ''' <summary>
    ''' The help program names begin with a backslash. They are meant to be appended to a directory
    ''' path that has no trailing separator.
    ''' </summary>
    Public dcProgram_Proc_File_Dir As String
    Public Const dcProgram_Help_Program As String = "\Access_History_Help.exe"
    Public Const dcProgram_Help_Key As String = "\Access_History_Key_Help.exe"

    ''' <summary>
    ''' Directory message text. It holds Nothing until assigned.
    ''' </summary>
    Public dcProgram_Dir_Msg As String
    ' ------------------------------------------------------------
    '   dcProgram_Directory
    ' ------------------------------------------------------------

    Public Const dcProgram_Proc_Dir As String = "\Proc"
    ''' <summary>
    ''' Each directory constant carries its own leading backslash. Joining one onto a path that
    ''' already ends in a separator gives a doubled backslash.
    ''' </summary>
    Public Const dcProgram_History_Dir As String = "\History"

    ''' <summary>
    ''' The history home and file directories are run-time variables. They are built from a base
    ''' directory and the constant fragments above.
    ''' </summary>
    Public dcProgram_History_Home_Dir As String

    Public dcProgram_History_File_Dir As String

    ''' <summary>
    ''' A bare file name with an extension and no leading backslash. It must be joined to a
    ''' directory with a separator supplied by the caller.
    ''' </summary>
    Public Const dcProgram_History_Master_File As String = "History_Master.Master"
    Public dcProgram_History_Master_Path As String
    Public dcProgram_History_Master_Area As String
    ''' <summary>
    ''' The text ends with an opening parenthesis. Whatever builds a name from it has to supply the
    ''' rest.
    ''' </summary>
    Public Const dcProgram_History_Master_Folder As String = "Folder("

    ''' <summary>
    ''' The backup name is a prefix only, with no extension. The number constants that follow are
    ''' compile-time integers, 0 and 1.
    ''' </summary>
    Public Const dcProgram_History_Master_Bk_File As String = "History_Master_"
    Public Const dcProgram_History_Master_Bk_No As Integer = 0
    Public Const dcProgram_History_Master_Bk_Entry As Integer = 1
    Public dcProgram_History_Master_Bk_Path As String
    Public dcProgram_History_Master_Bk_Date As String

    Public dcProgram_History_Write_Path As String

    ''' <summary>
    ''' "History_Data_View_Process_" begins with the shorter "History_Data_View_" (the Accesss
    ''' constant), so a prefix match on the shorter name also matches process files.
    ''' </summary>
    Public Const dcProgram_History_Process_File As String = "History_Data_View_Process_"
    Public Const dcProgram_History_Accesss_Process_File As String = "History_Data_View_"
    ''' <summary>
    ''' The process file number is a writable Short starting at 0, unlike the surrounding name
    ''' constants.
    ''' </summary>
    Public dcProgram_History_Process_File_NO As Short = 0

    Public dcProgram_History_Process_Path As String

    ''' <summary>
    ''' "Save_Master_" is not a prefix of "Save_Sum_Master_", so a prefix test for one never picks
    ''' up the other.
    ''' </summary>
    Public Const dcProgram_History_View_Master As String = "Save_Master_"
    Public Const dcProgram_History_View_Sum_Master As String = "Save_Sum_Master_"
    ''' <summary>
    ''' The folder, file and extension save prefixes each end with an opening parenthesis, like
    ''' dcProgram_History_Master_Folder.
    ''' </summary>
    Public Const dcProgram_History_View_Folder As String = "Save_Folder("
    Public Const dcProgram_History_View_File As String = "Save_File("
    Public Const dcProgram_History_View_Extension As String = "Save_Extension("
    ''' <summary>
    ''' A directory fragment with a leading backslash, matching the style of dcProgram_Proc_Dir and
    ''' dcProgram_History_Dir.
    ''' </summary>
    Public Const dcProgram_View_Dir As String = "\Save"
    Public dcProgram_View_File_Dir As String
    Public dcProgram_Save_File_Dir As String

    Public Const dcProgram_Watcher_Dir As String = "\Watcher"
    Public dcProgram_Watcher_File_Dir As String

    ''' <summary>
    ''' A bare file name, unlike the directory constants, which start with a backslash.
    ''' </summary>
    Public Const dcProgram_Extension_Data_Name As String = "Extension_Data.txt"

    Public Const dcProgram_Temp_Dir As String = "\Temp"
    ''' <summary>
    ''' The log name is a prefix with no extension. dcProgram_Temp_Log_Path and
    ''' dcProgram_Temp_Log_File hold the values built from it.
    ''' </summary>
    Public Const dcProgram_Temp_Log_Name As String = "Access_History_View_Log_"
    Public dcProgram_Temp_File_Dir As String

    Public dcProgram_Temp_Log_Path As String
    Public dcProgram_Temp_Log_File As String

    Public dcProgram_Temp_Save_File_Path As String

    Public Const dcProgram_ReStart_Count As Short = 30 ' (5min)
    ''' <summary>
    ''' A constant of 0 beside the restart count. Both are compile-time values, so they cannot be
    ''' tuned at run time.
    ''' </summary>
    Public Const dcProgram_ReStart_Check_Count As Short = 0

    ' ------------------------------------------------------------
    '   dcProgram_System_Date
    ' ------------------------------------------------------------

    Public dcProgram_Now_Date As String
    Public dcProgram_Now_Time As String
    Public dcProgram_Now_Mode As String

    ''' <summary>
    ''' These error fields are all strings starting as Nothing, so an unset error and an empty error
    ''' text are different states.
    ''' </summary>
    Public dcProgram_File_Error As String
    Public dcProgram_File_Error_Name As String
    Public dcProgram_File_Error_Mode As String
    Public dcProgram_File_Error_Path As String
    Public dcProgram_File_Error_Return As String

    ''' <summary>
    ''' These single shared DirectoryInfo and FileInfo instances come from System.IO, which is why
    ''' the Imports is there. Each new assignment replaces the previous object for every reader.
    ''' </summary>
    Public dfDir_Info As DirectoryInfo
    Public dfFile_Info As FileInfo

    ' ------------------------------------------------------------
    '   dcCommand
    ' ------------------------------------------------------------

    Public dcCommand_Entry As Short = 0
    Public dcCommand_Mode As String = ""
    ''' <summary>
    ''' The error text starts as "Non Error", not as an empty string or Nothing. A check for "no
    ''' error so far" must compare against that text.
    ''' </summary>
    Public dcCommand_Error As String = "Non Error"
    Public dcCommand_Cmmand_Path As String = ""

    ''' <summary>
    ''' Four fixed command slots rather than an array. A fifth would need a new field.
    ''' </summary>
    Public dcCommand_Cmmand_001 As String
    Public dcCommand_Cmmand_002 As String
    Public dcCommand_Cmmand_003 As String
    Public dcCommand_Cmmand_004 As String

    ' ------------------------------------------------------------------
    '   dtKeymouse
    ' ------------------------------------------------------------------

    Public dtMousePoint As Point

    ' ------------------------------------------------------------
    '   dtOption
    ' ------------------------------------------------------------

    Public dtMode_Option_Select_10 As Integer = 0
    ''' <summary>
    ''' dtMode_Option_Select_10 and dtMode_Option_Select_11 are separate from dtOption_Select_10 and
    ''' dtOption_Select_11. Writing one does not update the other.
    ''' </summary>
    Public dtMode_Option_Select_11 As Integer = 0

    Public dtOption_Form_Top As Integer = 0
    Public dtOption_Form_Left As Integer = 0
    Public dtOption_Form_Width As Integer = 0
    Public dtOption_Form_Height As Integer = 0
    Public dtOption_Form_Value As Integer
    ''' <summary>
    ''' The form status starts as the text "INIT", while the geometry fields start at zero.
    ''' </summary>
    Public dtOption_Form_Status As String = "INIT"

    Public dtOption_Disply As Integer = 0
    Public dtOption_Image_Size As Integer = 0

    ''' <summary>
    ''' These folder options hold the literal text "Nothing", which is a non-empty string and not
    ''' the Nothing value. IsNothing or Is Nothing tests return False for them.
    ''' </summary>
    Public dtOption_Folder_01 As String = "Nothing"
    Public dtOption_Folder_02 As String = "Nothing"
    Public dtOption_Folder_03 As String = "Nothing"
    Public dtOption_Home_Dir As String = "Nothing"

    ''' <summary>
    ''' There are 120 option fields, numbered 0 through 119, declared as separate Integers rather
    ''' than an array. They cannot be addressed by index in a loop, and adding one means declaring a
    ''' new field.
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


    Public dtOption_Select_10 As Integer = 0 ' (Dump Key Input Proc Mode )
    Public dtOption_Select_11 As Integer = 0 ' (Dump Manual_Setting_Proc Mode )

    ''' <summary>
    ''' Options 12, 13 and 20 are among the few with non-zero defaults (5, 30 and 5). Code that
    ''' resets options to zero would change their starting behaviour.
    ''' </summary>
    Public dtOption_Select_12 As Integer = 5
    Public dtOption_Select_13 As Integer = 30
    Public dtOption_Select_14 As Integer = 0
    Public dtOption_Select_15 As Integer = 0
    Public dtOption_Select_16 As Integer = 0
    Public dtOption_Select_17 As Integer = 0
    Public dtOption_Select_18 As Integer = 0
    Public dtOption_Select_19 As Integer = 0
    Public dtOption_Select_20 As Integer = 5

    Public dtOption_Select_21 As Integer = 0 ' (Check Process)
    Public dtOption_Select_22 As Integer = 0 ' (Check Process)
    Public dtOption_Select_23 As Integer = 0 ' (Check Process)
    Public dtOption_Select_24 As Integer = 0 ' (Catch History Process)
    Public dtOption_Select_25 As Integer = 2 ' (Access History Proc)
    Public dtOption_Select_26 As Integer = 0 ' (Image Buff Proc)
    Public dtOption_Select_27 As Integer = 0 ' (Image Buff Proc)
    Public dtOption_Select_28 As Integer = 0 ' (Image Buff Proc 20220507 Plus)
    Public dtOption_Select_29 As Integer = 0 ' (Image Buff Proc 20220507 Plus)
    Public dtOption_Select_30 As Integer = 0 ' (Image Buff Proc 20220507 Plus)

    ''' <summary>
    ''' Options 31 to 33 default to 1 and 39 defaults to 10, while most of their neighbours default
    ''' to 0.
    ''' </summary>
    Public dtOption_Select_31 As Integer = 1 ' OptionForm Check Mode
    Public dtOption_Select_32 As Integer = 1 ' OptionForm ICON Mode
    Public dtOption_Select_33 As Integer = 1 ' OptionForm Create History Mode
    Public dtOption_Select_34 As Integer = 0 ' OptionForm Check Mode 
    Public dtOption_Select_35 As Integer = 0 ' OptionForm Exe Program Check Mode
    Public dtOption_Select_36 As Integer = 0 ' OptionForm Exe Program Exclude Folder Search Mode 20220423 Plus
    Public dtOption_Select_37 As Integer = 0 ' OptionForm Data Regist Program -> 20220807
    Public dtOption_Select_38 As Integer = 0 ' OptionForm Exe Icon Auto Regist Mode 20220423 Plus
    Public dtOption_Select_39 As Integer = 10 ' OptionForm Execute Program Search Entry Max
    Public dtOption_Select_40 As Integer = 0 ' OptionForm Execute Program Execute Entry Max
    Public dtOption_Select_41 As Integer = 1 ' OptionForm Access History Data View Mode Save
    Public dtOption_Select_42 As Integer = 0 ' OptionForm Access History Drop At Proc Mode
    Public dtOption_Select_43 As Integer = 0 ' OptionForm Access History Data View Mode Save Suspend
    Public dtOption_Select_44 As Integer = 0 ' OptionForm Access History Daily Regist Proc 20220412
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
    ''' <summary>
    ''' Options 61, 62 and 63 start at 5, 25 and 15. Every other option from 45 to 119 starts at 0.
    ''' </summary>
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

    ''' <summary>
    ''' These option dates and paths start as "" rather than Nothing, so string comparisons on them
    ''' work before they are first set.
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

    ' 監視件数（レジストリのカウント情報）
    Structure Dummy_Watcher_Data
        ''' <summary>
        ''' Apart from the Watcher_Data text, every field is an Int64 counter. Most event kinds come
        ''' as a pair: the plain count and an _Out count.
        ''' </summary>
        Dim Watcher_Data As String
        Dim File_Out As Int64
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
    ''' <summary>
    ''' The structure is a value type, so dcProgram_Count_Sum and dcProgram_Count hold independent
    ''' counters. Assigning one to the other copies every field at once.
    ''' </summary>
    Public dcProgram_Count_Sum As Dummy_Watcher_Data
    Public dcProgram_Count As Dummy_Watcher_Data

    ' ------------------------------------------------------------
    '   dcCommand
    ' ------------------------------------------------------------

    Public dtWindows_File_Desktop As String
    ''' <summary>
    ''' The Windows folder paths start as Nothing. Nothing in this module fills them.
    ''' </summary>
    Public dtWindows_File_My_Documents As String
    Public dtWindows_File_Root_Path As String
    Public dtWindows_File_User_Path As String
    Public dtWindows_File_UserProfile As String

    ' ------------------------------------------------------------
    '   Form Windows
    ' ------------------------------------------------------------

    Public dcWindows_Size_Mode As Short
    ''' <summary>
    ''' Window dimensions are Short, so any value assigned must stay within -32768 to 32767.
    ''' </summary>
    Public dcWindows_Maximized_Height As Short
    Public dcWindows_Maximized_Width As Short
    Public dcWindows_Max_Height As Short
    Public dcWindows_Max_Width As Short
    Public dcWindows_Top As Short
    Public dcWindows_Top_020 As Short
    Public dcWindows_Close_Top As Short
    Public dcWindows_Left As Short
    Public dcWindows_Right As Short
    Public dcWindows_Height As Short
    Public dcWindows_Width As Short

    Public dcWindows_Form As String
    ''' <summary>
    ''' dcWindows_Form and dcWindows_Request are free-form strings starting as Nothing.
    ''' </summary>
    Public dcWindows_Request As String

    ' --------------------------------------------------------------
    '   dsMsgDialog
    ' --------------------------------------------------------------

    Public dsMsgDialog_Msg As String
    ''' <summary>
    ''' The dialog answer is text, and the mouse position is a Point that starts at (0,0).
    ''' </summary>
    Public dsMsgDialog_Anser As String
    Public dsMsgDialog_Mouse_Point As Point


    ' ------------------------------------------------------------
    '   Common_Log_Area 
    ' ------------------------------------------------------------

    Public dcLog_Output_Mode As Char = "N"
    ''' <summary>
    ''' The log entry and count start at 0. The ring of saved entries is bounded by
    ''' dcLog_Save_Max_Entry.
    ''' </summary>
    Public dcLog_Save_Entry As Short = 0
    Public dcLog_Save_Count As Short = 0
    Public Const dcLog_Save_Max_Entry As Short = 500 ' 1000-> 500 2022/09/24

    ''' <summary>
    ''' One saved log line: a Short entry number and three text fields, with the time kept as a
    ''' string.
    ''' </summary>
    Public Structure Dummy_Watcher_Log
        Dim Entry As Short
        Dim Title As String
        Dim Time As String
        Dim Log As String
    End Structure
    ''' <summary>
    ''' VB array bounds are inclusive, so this array has dcLog_Save_Max_Entry + 2 elements, indices
    ''' 0 to 501, one slot beyond the maximum entry.
    ''' </summary>
    Public dcLog_Save_Data(dcLog_Save_Max_Entry + 1) As Dummy_Watcher_Log
    Public dcLog_Save_Title As String
    Public dcLog_Save_Log As String

    ' ------------------------------------------------------------
    '   dtProcess_Data
    ' ------------------------------------------------------------

    Public dtProcess_Data_Status As Char = "N"
    ''' <summary>
    ''' The process data status starts as "N" and the mode as "None", while the title starts as
    ''' Nothing.
    ''' </summary>
    Public dtProcess_Data_Entry As Short = 0
    Public dtProcess_Data_Mode As String = "None"
    Public dtProcess_Data_Title As String
    ''' <summary>
    ''' Times and memory sizes are held as text, so they serve display. They must be parsed back
    ''' before any arithmetic or numeric sort.
    ''' </summary>
    Public Structure Dummy_Watcher_Processes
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
    ''' dtProcess_Data_Read and dtProcess_Data_Edit are two separate structure values. Copying Read
    ''' into Edit duplicates the data, so later edits do not alter Read.
    ''' </summary>
    Public dtProcess_Data_Read, dtProcess_Data_Edit As Dummy_Watcher_Processes

    ' ------------------------------------------------------------
    '   dtHistory_Form
    ' ------------------------------------------------------------

    Public dtHistory_Form_Top As Short = 0
    ''' <summary>
    ''' The history form starts at a width of 180 and a height of 30.
    ''' </summary>
    Public dtHistory_Form_Width As Short = 180
    Public dtHistory_Form_Height As Short = 30

    ' ------------------------------------------------------------
    '   dtHistory_View_Form
    ' ------------------------------------------------------------

    Public dtHistory_View_Form_Visible As Char = "S"
    ''' <summary>
    ''' The view form flags are single Chars starting as "S" and "O".
    ''' </summary>
    Public dtHistory_View_Form_Open As Char = "O"

    ''' <summary>
    ''' The normal and mini sizes form two width and height pairs. The mini pair is smaller in both
    ''' dimensions (600 by 1238 against 760 by 1540).
    ''' </summary>
    Public dtHistory_View_Form_Nomal_Height As Integer = 760
    Public dtHistory_View_Form_Nomal_Width As Integer = 1540

    Public dtHistory_View_Form_Mini_Height As Integer = 600
    Public dtHistory_View_Form_Mini_Width As Integer = 1238

    Public dtHistory_View_Form_Menu As String
    Public dtHistory_View_Form_Mode As String
    Public dtHistory_View_Form_Path As String
    Public dtHistory_View_Form_View_Entry As Integer

    Public dtHistory_View_Form_Top As Short
    Public dtHistory_View_Form_Left As Short
    Public dtHistory_View_Form_Width As Short
    Public dtHistory_View_Form_Height As Short
    Public dtHistory_View_Form_Msg_Top As Short
    Public dtHistory_View_Form_Msg_Left As Short

    ''' <summary>
    ''' The path shrink width has a fixed default, while the shrink and max line counts start at
    ''' zero.
    ''' </summary>
    Public dtHistory_View_Path_Shrink_Width As Short = 740
    Public dtHistory_View_Fome_Shrink_Line As Short
    Public dtHistory_View_Fome_Max_Line As Short

    Public dtHistory_View_Form_Init_Mode As String

    Public dtHistory_View_File_Type As Char
    Public dtHistory_View_File_Name As String
    ''' <summary>
    ''' The Kaku text for the current view file. It is Nothing until assigned.
    ''' </summary>
    Public dtHistory_View_File_Kaku As String
    Public dtHistory_View_File_Path As String
    Public dtHistory_View_Path_Max_Width As Short

    ' ------------------------------------------------------------
    '   Folder_View_Form
    ' ------------------------------------------------------------

    Public dtFolder_View_Form_Top As Short
    Public dtFolder_View_Form_Left As Short
    ''' <summary>
    ''' The folder view has a default width of 724 and height of 397. Its position starts at zero.
    ''' </summary>
    Public dtFolder_View_Form_Width As Short = 724
    Public dtFolder_View_Form_Height As Short = 397
    Public dtFolder_View_File_Type As Char
    Public dtFolder_View_File_Name As String
    Public dtFolder_View_File_Path As String
    ''' <summary>
    ''' The sub-file flag starts as "N".
    ''' </summary>
    Public dtFolder_View_Sub_File As Char = "N"

    Public dtFolder_View_DriveList As String

    ' ------------------------------------------------------------
    '   Folder_Select_Form
    ' ------------------------------------------------------------

    Public dtFolder_Select_Form_Top As Short
    Public dtFolder_Select_Form_Left As Short
    ''' <summary>
    ''' The select form mode starts as "Init" and the return flag as "N".
    ''' </summary>
    Public dtFolder_Select_Form_Mode As String = "Init"
    Public dtFolder_Select_Form_Return As Char = "N"

    ' ------------------------------------------------------------
    '   dtHistory_Extension
    ' ------------------------------------------------------------

    Public dtHistory_Extension_Return As Char = "N"
    ''' <summary>
    ''' The extension form mode starts as "Init" and the return flag as "N".
    ''' </summary>
    Public dtHistory_Extension_Add As String
    Public dtHistory_Extension_Form_Mode As String = "Init"
    Public dtHistory_Extension_Entry As Short = 0
    ''' <summary>
    ''' Both extension arrays are declared with bound 4, so they hold five elements, indices 0 to 4.
    ''' </summary>
    Public dtHistory_Extension_Kaku(4) As String
    Public dtHistory_Extension_Data(4) As String


    ' ------------------------------------------------------------
    '   dtHistory_Folder
    ' ------------------------------------------------------------

    Public dtHistory_Folder_Entry As Short = 0
    ''' <summary>
    ''' The folder entry counter starts at 0. The extension and path strings start as Nothing.
    ''' </summary>
    Public dtHistory_Folder_Extension As String
    Public dtHistory_Folder_Path As String

    Public dtHistory_Folder_Sort_Entry As Short = 0
    Public dtHistory_Folder_Use_Entry As Short = 0
    ''' <summary>
    ''' The maximum is a writable Short, but dtHistory_Folder is declared with a literal bound of
    ''' 701. Raising the maximum past 700 also needs the array declaration changed.
    ''' </summary>
    Public dtHistory_Folder_Max_Entry As Short = 700 ' 2022 0/09/24 400-> 700
    ''' <summary>
    ''' One folder history record: an access time, two one-character codes, a name, an Integer size
    ''' and a path.
    ''' </summary>
    Public Structure Dummy_History_Folder
        Dim Access_Date As DateTime
        Dim Type As Char
        Dim Status As Char
        Dim File_Name As String
        Dim Size As Integer
        Dim Path As String
    End Structure
    ''' <summary>
    ''' With bound 701 the array has 702 elements, indices 0 to 701, one past
    ''' dtHistory_Folder_Max_Entry. dtHistory_Folder_Read is a single record of the same type.
    ''' </summary>
    Public dtHistory_Folder(701),
              dtHistory_Folder_Read As Dummy_History_Folder

    ' 月次集計マスター（History_Module_Aggregate_Folder の集計用処理）
    Public dcProgram_Aggregate_Master_Path As String
    ''' <summary>
    ''' The prefix, "yyyyMM" and the extension are three separate writable strings. "yyyyMM" is
    ''' written in the year-and-month pattern that Format accepts, and the extension carries its own
    ''' leading dot.
    ''' </summary>
    Public dcProgram_Aggregate_Master_File As String = "History_Aggregate_Master_"
    Public dcProgram_Aggregate_Master_SUB As String = "yyyyMM"
    Public dcProgram_Aggregate_Master_Ext As String = ".Master_Aggregate"
    ''' <summary>
    ''' The master status starts as "N". dtHistory_Folder_Master is one record of the folder
    ''' structure.
    ''' </summary>
    Public dtHistory_Folder_Master_Status As Char = "N"
    Public dtHistory_Folder_Master As Dummy_History_Folder
    ' ------------------------------------------------------------
    '   Data_View
    ' ------------------------------------------------------------

    Public dtHistory_Data_Check As Char
    ''' <summary>
    ''' The index mode starts as "New" and the sort as "No". The file, Kaku and select strings start
    ''' as Nothing.
    ''' </summary>
    Public dtHistory_Data_Index_Mode As String = "New"
    Public dtHistory_Data_Index_Sort As String = "No"
    Public dtHistory_Data_Index_File As String
    Public dtHistory_Data_Index_Kaku As String
    Public dtHistory_Data_Index_Select As String

    ''' <summary>
    ''' The data folder entry and path start as zero and Nothing.
    ''' </summary>
    Public dtHistory_Data_Folder_Entry As Short
    Public dtHistory_Data_Folder_Path As String

    ''' <summary>
    ''' The start, end, view, process and use counters are all Shorts starting at zero.
    ''' </summary>
    Public dtHistory_Data_Start_Entry As Short
    Public dtHistory_Data_Ended_Entry As Short
    Public dtHistory_Data_View_Entry As Short
    Public dtHistory_Data_View_Proc_Entry As Short
    Public dtHistory_Data_View_Use_Entry As Short

    ''' <summary>
    ''' Page start, end, line and entry are Shorts starting at zero.
    ''' </summary>
    Public dtHistory_View_Page_Start As Short
    Public dtHistory_View_Page_Ended As Short
    Public dtHistory_View_Page_Line As Short
    Public dtHistory_View_Page_Entry As Short

    ''' <summary>
    ''' Five counters for the history data table, all starting at 0.
    ''' </summary>
    Public dtHistory_Data_Entry As Short = 0
    Public dtHistory_Data_Proc_Entry As Short = 0
    Public dtHistory_Data_Use_Entry As Short = 0
    Public dtHistory_Data_File_Entry As Short = 0
    Public dtHistory_Data_BackUp_Start_Entry As Short = 0

    ''' <summary>
    ''' The use maximum sits below dtHistory_Data_Max_Entry, leaving 350 entries of room between the
    ''' two limits.
    ''' </summary>
    Public dtHistory_Data_Use_Max_Entry As Short = 1650 ' 4000-> 1650 2022/09/24
    ''' <summary>
    ''' dtHistory_Data is declared with a literal bound of 2001, so raising this maximum past 2000
    ''' also needs that array declaration changed.
    ''' </summary>
    Public dtHistory_Data_Max_Entry As Short = 2000     ' 4050-> 2000 2022/09/24

    ''' <summary>
    ''' Each sort mode flag starts as "F", so all sort directions begin in the same state.
    ''' </summary>
    Public dtHistory_Data_View_Sort_Mode As Char = "F"
    Public dtHistory_Data_View_Sort_Mode_Status As Char = "F"
    Public dtHistory_Data_View_Sort_Mode_Path_Down As Char = "F"
    Public dtHistory_Data_View_Sort_Mode_Path_Up As Char = "F"
    Public dtHistory_Data_View_Sort_Mode_History As Char = "F"
    ''' <summary>
    ''' This array has the same bound as dtHistory_Data, 2002 elements. Its Short elements can hold
    ''' any index of that array.
    ''' </summary>
    Public dtHistory_Data_View(2001) As Short

    ''' <summary>
    ''' Char fields in the structure default to character code 0, the DateTime to its minimum value,
    ''' and the strings to Nothing.
    ''' </summary>
    Public Structure Dummy_History_Data
        Dim Entry As Short               ' No
        Dim Ext_Entry As Short           ' Ext_No
        Dim Access_Date As DateTime     ' AccTimes
        Dim Type As Char                ' Type
        Dim ID As Char                  ' ID
        Dim Status As Char              ' Status
        Dim Status_Old As Char          ' Status Old
        Dim Access_Mode As String           ' Access_Mode (Create/Delete)
        Dim Path As String              ' PathNmae
        Dim File_Name As String         ' FileName
        Dim File_Kaku As String         ' File_Kaku
    End Structure
    ''' <summary>
    ''' dtHistory_Data_Init is never assigned here, so it keeps the default value of every field.
    ''' Because structures copy on assignment, assigning it to an element sets all of that element's
    ''' fields to those defaults at once.
    ''' </summary>
    Public dtHistory_Data(2001),
              dtHistory_Data_Read As Dummy_History_Data,
              dtHistory_Data_Edit As Dummy_History_Data,
              dtHistory_Data_Init As Dummy_History_Data
    ' ------------------------------------------------------------
    '   Menu_Form_Set
    ' ------------------------------------------------------------

    Public dtHistory_Menu_Form_Top As Short
    ''' <summary>
    ''' Menu form geometry is held in Shorts starting at zero.
    ''' </summary>
    Public dtHistory_Menu_Form_Left As Short
    Public dtHistory_Menu_Form_Height As Short
    Public dtHistory_Menu_Form_Width As Short


    ''' <summary>
    ''' The menu mode starts as "" rather than Nothing.
    ''' </summary>
    Public dtHistory_Menu_Ksy_Mode As String = ""

    Public dtETC_Text_Count As Short
    ''' <summary>
    ''' The text count and width are Shorts starting at zero.
    ''' </summary>
    Public dtETC_Text_Width As Short
    ' ------------------------------------------------------------
    '   Msg_Form
    ' ------------------------------------------------------------

    Public dtMsgForm_Proc_Mode As String = ""

    ''' <summary>
    ''' The message text starts as Nothing, while dtMsgForm_Proc_Mode starts as "".
    ''' </summary>
    Public dtMsgForm_Proc_Msg As String
    Public dtMsgForm_Proc_Msg_Control As Short

    ' ------------------------------------------------------------
    '   Gyee_Chee_Form
    ' ------------------------------------------------------------

    Public dtShort_Mag_Mode As String
    ''' <summary>
    ''' The entry counter starts at 0.
    ''' </summary>
    Public dtShort_Mag_Entry As Short = 0
    Public dtShort_Wait As Char = "I" ' (I=Init O=Open)
    ''' <summary>
    ''' A Const bound, so the dtShort_Data declaration can use it at compile time.
    ''' </summary>
    Public Const dtShort_Msg_Max_Entry As Short = 15
    ''' <summary>
    ''' One short message slot: a one-character status, a position and width in Shorts, and two
    ''' strings.
    ''' </summary>
    Structure DUmmy_dtShort
        Dim Status As Char ' (N=name O=Open)
        Dim Top As Short
        Dim Left As Short
        Dim Width As Short
        Dim Coll_Proc As String
        Dim Msg As String
    End Structure
    ''' <summary>
    ''' Bound dtShort_Msg_Max_Entry + 1 gives 17 elements, indices 0 to 16.
    ''' </summary>
    Public dtShort_Data(dtShort_Msg_Max_Entry + 1) As DUmmy_dtShort

    Public dtShort_Mag_Top As Short
    Public dtShort_Msg_Left As Short
    Public dtShort_Msg_Width As Short

    ''' <summary>
    ''' The call procedure name, message text, time and wait timer start as Nothing or zero.
    ''' </summary>
    Public dtShort_Msg_Call_Proc As String
    Public dtShort_Mag As String
    Public dtShort_Mag_Time As Integer

    Public dtShort_Mag_Wait_Timer As Integer

    ''' <summary>
    ''' The loop counter is a Short starting at zero.
    ''' </summary>
    Public dtShort_Msg_Loop As Short

    ' ------------------------------------------------------------
    '   Left_Form
    ' ------------------------------------------------------------

    Public dtLeft_Form_Proc_Mode As Char = "N"
    ''' <summary>
    ''' Requested position, menu entry and call width are Shorts starting at zero.
    ''' </summary>
    Public dtLeft_Form_Req_Top As Short
    Public dtLeft_Form_Req_Left As Short
    Public dtLeft_Form_Req_Menu_Entry As Short
    Public dtLeft_Form_Call_Width As Short

    ''' <summary>
    ''' A Const, so it can size the two menu arrays that follow.
    ''' </summary>
    Public Const dtLeft_Form_Max_Entry As Short = 15
    ''' <summary>
    ''' dtLeft_Form_Menu and dtLeft_Form_Image share the same bound, 16 elements each, indices 0 to
    ''' 15. Matching indices presumably belong to the same menu item.
    ''' </summary>
    Public dtLeft_Form_Menu(dtLeft_Form_Max_Entry) As String
    Public dtLeft_Form_Image(dtLeft_Form_Max_Entry) As Short

    ''' <summary>
    ''' Height, width, entry count and selection are Shorts starting at zero.
    ''' </summary>
    Public dtLeft_Form_Height As Short
    Public dtLeft_Form_Width As Short
    Public dtLeft_Form_Entry As Short
    Public dtLeft_Form_Select As Short

    ' ------------------------------------------------------------
    '   Extension_Form
    ' ------------------------------------------------------------

    Public dtExtension_Form_Top As Short
    ''' <summary>
    ''' The extension form position starts at zero.
    ''' </summary>
    Public dtExtension_Form_Left As Short

    ''' <summary>
    ''' A Const bound for dtExtension_Index. Unlike dtExt_Index_Max_Entry, which has the same value,
    ''' it cannot change at run time.
    ''' </summary>
    Public Const dtExtension_Index_Max_Entry As Short = 40
    ''' <summary>
    ''' One index record: an entry number, a Kaku string, and a start and end entry.
    ''' </summary>
    Public Structure Dummy_dtExtension_Index
        Dim Entry As Short      ' No
        Dim Kaku As String      ' Program
        Dim Start_Entry As Short
        Dim Ended_Entry As Short
    End Structure
    ''' <summary>
    ''' With bound dtExtension_Index_Max_Entry + 1 the array has 42 elements, indices 0 to 41.
    ''' </summary>
    Public dtExtension_Index(dtExtension_Index_Max_Entry + 1) As Dummy_dtExtension_Index
    Public dtExtension_Index_Edit As Dummy_dtExtension_Index

    ''' <summary>
    ''' The index entry, start, select, end and use counters are Shorts starting at zero.
    ''' </summary>
    Public dtExtension_Index_Entry As Short
    Public dtExtension_Index_Start_Entry As Short
    Public dtExtension_Index_Select_Entry As Short
    Public dtExtension_Index_Ended_Entry As Short
    Public dtExtension_Index_Use_Entry As Short

    ''' <summary>
    ''' Check flag, Kaku, path, file name and program entry all start as their defaults.
    ''' </summary>
    Public dtExtension_Data_Check As Char
    Public dtExtension_Data_Kaku As String
    Public dtExtension_Data_Path As String
    Public dtExtension_Data_File_Name As String
    Public dtExtension_Data_Program_Entry As Short

    ''' <summary>
    ''' The data, sort, check, select, process and use counters are Shorts starting at zero.
    ''' </summary>
    Public dtExtension_Data_Entry As Short
    Public dtExtension_Sort_Entry As Short
    Public dtExtension_Check_Entry As Short
    Public dtExtension_Select_Entry As Short
    Public dtExtension_Proc_Entry As Short
    Public dtExtension_Data_Use_Entry As Short

    ''' <summary>
    ''' A Const bound, so the dtExtension_Data array can be declared from it.
    ''' </summary>
    Public Const dtExtension_Data_Max_Entry As Short = 600
    ''' <summary>
    ''' Operand_Mode has no As clause, unlike the other fields. The Kaku, Program, Path and Operand
    ''' strings start as Nothing.
    ''' </summary>
    Public Structure Dummy_dtExtension_Data
        Dim Entry As Short      ' No
        Dim Status As Char      ' Status
        Dim Mode As Char        ' Type
        Dim Operand_Mode        ' AccTimes
        Dim Kaku As String      ' File_Kaku
        Dim Program As String   ' Program_Name
        Dim Path As String      ' PathNmae
        Dim Operand As String   ' Operand
        Dim Image_ID As Char    ' Image_ID
        Dim Image_Entry As Short
        Dim Comment As String   ' Comment
    End Structure
    ''' <summary>
    ''' The array holds 602 elements, indices 0 to 601. Edit, Dmy00 and Dmy01 are three separate
    ''' single records of the same type.
    ''' </summary>
    Public dtExtension_Data(dtExtension_Data_Max_Entry + 1) As Dummy_dtExtension_Data,
              dtExtension_Data_Edit As Dummy_dtExtension_Data,
              dtExtension_Data_Dmy00 As Dummy_dtExtension_Data,
              dtExtension_Data_Dmy01 As Dummy_dtExtension_Data
    ' ------------------------------------------------------------
    '   Help_Form
    ' ------------------------------------------------------------

    Public dtHelpForm_Mode As String
    ''' <summary>
    ''' Help form geometry has fixed defaults: top 22, left 1000, height 780 and width 960.
    ''' </summary>
    Public piHelpForm_TopOpen As Short = 22
    Public piHelpForm_LeftOpen As Short = 1000
    Public piHelpForm_Height As Short = 780
    Public piHelpForm_Width As Short = 960

    ' ------------------------------------------------------------
    '   Font_Set
    ' ------------------------------------------------------------


    ' ------------------------------------------------------------
    '   Control_Debag_Form
    ' ------------------------------------------------------------

    Public dtControl_Dbbag_Form As Char
    ''' <summary>
    ''' The debug form flag, entries and list text start as their defaults.
    ''' </summary>
    Public dtControl_Debag_Index_Entry As Short
    Public dtControl_Debag_Entry As Short
    Public dtControl_Debag_List As String

    ' --------------------------------------------------------------------
    '   dtControl_Icon
    ' --------------------------------------------------------------------

    ' --------------------------------------------------------------------
    '   dtFolder_ICON
    ' --------------------------------------------------------------------

    Public dtFolder_Icon_Entry As Short = 0
    ''' <summary>
    ''' The last entry is 8, while dtFolder_Icon is declared with bound 10, 11 elements. That leaves
    ''' indices 9 and 10 beyond the last entry.
    ''' </summary>
    Public dtFolder_Icon_Last_Entry As Short = 8
    ''' <summary>
    ''' Pairs a name with an Image. The Image field starts as Nothing until loaded.
    ''' </summary>
    Public Structure Icon_Folder
        Dim Name As String, Image As Image
    End Structure
    ''' <summary>
    ''' Eleven folder icon slots, indices 0 to 10.
    ''' </summary>
    Public dtFolder_Icon(10) As Icon_Folder

    ' --------------------------------------------------------------------
    '   dtABC_ICON
    ' --------------------------------------------------------------------

    Public dtIcon_ABC_Entry As Short = 0
    ''' <summary>
    ''' 26 matches the number of letters in dtIcon_ABC_Name_Char.
    ''' </summary>
    Public dtIcon_ABC_Last_Entry As Short = 26

    ''' <summary>
    ''' IndexOf is zero-based and Mid is one-based. "C", for example, is at IndexOf 2 but Mid
    ''' position 3, so any code that maps a letter to an icon slot must pick one convention.
    ''' </summary>
    Public dtIcon_ABC_Name_Char As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    ''' <summary>
    ''' Pairs one Char name with an Image that starts as Nothing.
    ''' </summary>
    Public Structure Icon_ABC
        Dim Name As Char, Image As Image
    End Structure
    ''' <summary>
    ''' Bound 27 gives 28 elements, indices 0 to 27, enough for either zero-based or one-based
    ''' letter positions up to 26.
    ''' </summary>
    Public dtIcon_ABC(27) As Icon_ABC
    ''' <summary>
    ''' Kaku text, its ID character, a type and a number describing the current letter icon.
    ''' </summary>
    Public dtABC_Icon_Kaku As String
    Public dtABC_Icon_Kaku_ID As Char

    Public dtABC_Icon_Type As Char
    Public dtABC_Icon_Number As Short
    ' --------------------------------------------------------------------
    '   dtControl_Icon
    ' --------------------------------------------------------------------

    Public dtControl_Icon_Check As Image
    ''' <summary>
    ''' Shared control images start as Nothing. They are used as the same Image objects wherever
    ''' they are assigned.
    ''' </summary>
    Public dtControl_Icon_Delete As Image
    Public dtControl_Icon_Hold As Image
    Public dtControl_Icon_Folder As Image

    ' --------------------------------------------------------------------
    '   dtExt_Index
    ' --------------------------------------------------------------------

    Public dtExt_Index_Use_Entry As Short = 0
    ''' <summary>
    ''' The entry, dump, start, select and end counters start at zero.
    ''' </summary>
    Public dtExt_Index_Entry As Short
    ''' <summary>
    ''' A writable maximum of 40, while dtExt_Index is declared with a literal bound of 41. Raising
    ''' the maximum also needs the array declaration changed.
    ''' </summary>
    Public dtExt_Index_Max_Entry As Short = 40
    Public dtExt_Index_Dump_Entry As Short

    Public dtExt_Index_Start_Entry As Short
    Public dtExt_Index_Select_Entry As Short
    Public dtExt_Index_Ended_Entry As Short

    ''' <summary>
    ''' One index record: an entry number, a Program string, and a start and end entry.
    ''' </summary>
    Public Structure Dummy_dtExt_Index
        Dim Entry As Short                  ' No
        Dim Program As String           ' Program
        Dim Start_Entry As Short
        Dim Ended_Entry As Short
    End Structure
    ''' <summary>
    ''' 42 elements, indices 0 to 41. dtExt_Index_Edit and dtExt_Index_Dump are two single records
    ''' of the same type.
    ''' </summary>
    Public dtExt_Index(41) As Dummy_dtExt_Index,
              dtExt_Index_Edit As Dummy_dtExt_Index,
              dtExt_Index_Dump As Dummy_dtExt_Index

    ' --------------------------------------------------------------------
    '   dtExe_Program_Index
    ' --------------------------------------------------------------------

    Public dtExe_Program_Index_Program As String

    ' --------------------------------------------------------------------
    '   dtExe_Program_Icon
    ' --------------------------------------------------------------------

    Public dtExe_Program_Icon_Entry As Short
    ''' <summary>
    ''' Add path, entry, image and program describe one pending addition. The mode starts as "A" and
    ''' dtExt_Program_Check as "N".
    ''' </summary>
    Public dtExe_Program_Add_Path As String
    Public dtExe_Program_Add_Entry As Short
    Public dtExe_Program_Add_Image As Image
    Public dtExe_Program_Add_Program As String
    Public dtExe_Program_Add_Mode As Char = "A"
    Public dtExt_Program_Check As Char = "N"

    ' --------------------------------------------------------------------
    '   dtExe_Program
    ' --------------------------------------------------------------------

    Public Structure Dummy_dtExe_Proc
        ''' <summary>
        ''' One program record: a Short entry and image entry, two one-character codes, a Program
        ''' name and a Path.
        ''' </summary>
        Dim Entry As Short          ' No
        Dim Image_Entry As Short
        Dim Status As Char          ' Status
        Dim Prog_Mode As Char       ' Prog_Mode
        Dim Program As String       ' Program
        Dim Path As String          ' Path
    End Structure
    Public dtExe_Program_Use_Entry As Short = 0
    ''' <summary>
    ''' The initial use entry is 200, while dtExe_Program_Use_Entry starts at 0.
    ''' </summary>
    Public dtExe_Program_Init_Use_Entry As Short = 200

    Public dtExe_Program_Search_Start_Entry As Short = 0
    Public dtExe_Program_Search_Ended_Entry As Short = 0
    ''' <summary>
    ''' The add start entry begins at 1, not 0.
    ''' </summary>
    Public dtExe_Program_Add_Start_Entry As Short = 1
    Public dtExe_Program_Select_Entry As Short = 0

    ''' <summary>
    ''' A writable maximum, while dtExe_Program is declared with a literal bound of 601. The two
    ''' must be changed together.
    ''' </summary>
    Public dtExe_Program_Max_Entry As Short = 600
    ''' <summary>
    ''' 602 elements, indices 0 to 601. dtExe_Program_Dump is one single record of the same type.
    ''' </summary>
    Public dtExe_Program(601) As Dummy_dtExe_Proc,
           dtExe_Program_Dump As Dummy_dtExe_Proc


    ''' <summary>
    ''' The status is text. Entry, dump and sort counters are Shorts starting at zero.
    ''' </summary>
    Public dtExe_Program_Status As String
    Public dtExe_Program_Entry As Short
    Public dtExe_Program_Dump_Entry As Short
    Public dtExe_Program_Sort_Entry As Short

    ' --------------------------------------------------------------------
    '   dtExe_Image_Program
    ' --------------------------------------------------------------------

    Public dtExe_Program_Image_Entry As Short = 0
    ''' <summary>
    ''' Image entry and use counters start at 0. The image maximum is 600, the same value as
    ''' dtExe_Program_Max_Entry.
    ''' </summary>
    Public dtExe_Program_Image_Use_Entry As Short = 0
    Public dtExe_Program_Image_Max_Entry As Short = 600

#End Region

    ''' <summary>
    ''' Initializes the time and identity fields for the session.
    ''' </summary>
    Public Sub History_Module_Table_Sub_First_Initilaize()

        ' The clock is read once into dmTime, so the label and the weekday below describe the same
        ' moment. Format(Now()) reads the clock separately, so across midnight dtOption_Proc_Date
        ' could show the next day.
        Dim dmTime As DateTime = DateTime.Now

        ' History_Module_Table_Color_First_Initilaize runs first, before any of the time or name
        ' fields are set.
        History_Module_Table_Color_First_Initilaize()

        ' Resetting the start time here overrides the value taken when the module was first
        ' loaded.
        dcProgram_Time_Start = DateTime.Now

        Dim ts As String = Format(Now(), "HHmmss")
        ' The "yyyyMM" part gives a four-digit year and a zero-padded month, and "dd" a
        ' zero-padded day, so the result is always eight digits.
        dtOption_Proc_Date = Format(Now(), "yyyyMMdd")

        ' Year, Month and Day are concatenated as plain numbers, so month and day are not
        ' zero-padded here, unlike dtOption_Proc_Date. The fifth of a month shows as 5, not 05.
        dcProgram_YyyyMmDd = Year(dmTime) & "年" & Month(dmTime) & "月" & DateAndTime.Day(dmTime) & "日"

        ' DayOfWeek converts to 0 for Sunday through 6 for Saturday. The Select Case compares that
        ' number against each enum member.
        Dim DayNum As Integer = dmTime.DayOfWeek
        ' All seven weekdays are covered, so exactly one parenthesized suffix is always appended.
        ' On a Wednesday the label ends in （水）.
        Select Case DayNum
            Case = DayOfWeek.Sunday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd + "（日）"
            Case = DayOfWeek.Monday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd + "（月）"
            Case = DayOfWeek.Tuesday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd + "（火）"
            Case = DayOfWeek.Wednesday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd + "（水）"
            Case = DayOfWeek.Thursday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd + "（木）"
            Case = DayOfWeek.Friday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd + "（金）"
            Case = DayOfWeek.Saturday
                dcProgram_YyyyMmDd = dcProgram_YyyyMmDd + "（土）"
        End Select

        ' SystemInformation.UserName gives the name of the user running the process.
        dcProgram_User_Name = System.Windows.Forms.SystemInformation.UserName
        ' Dns.GetHostName returns the local machine's host name.
        dcProgram_Host_Name = System.Net.Dns.GetHostName()

    End Sub


End Module

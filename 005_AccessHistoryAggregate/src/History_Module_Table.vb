Imports System.IO

''' <summary>
''' Members of a Visual Basic Module are shared and can be reached from the rest of the project
''' without qualification. Every field below is therefore one program-wide copy that any routine can
''' read or overwrite, and there is no per-instance state.
''' </summary>
Module History_Module_Table

    ''' <summary>
    ''' Raw history record. As a Structure it is a value type, so assigning an element of
    ''' dtHistory_Data to dtHistory_Save copies every field, and later edits to either copy do not
    ''' reach the other. Dim inside a Structure declares Public fields.
    ''' </summary>
    Public Structure Dummy_History_Data
        ''' <summary>
        ''' Entry is an Integer but Ext_Entry is a Short, so Ext_Entry is limited to -32768 to
        ''' 32767.
        ''' </summary>
        Dim Entry As Integer
        Dim Ext_Entry As Short

        Dim Access_Date As DateTime
        ''' <summary>
        ''' Type, ID, Status and Status_Old each hold one Char. An unset Char is ChrW(0), not a
        ''' space, so a comparison with " " fails on a freshly created record.
        ''' </summary>
        Dim Type As Char
        Dim ID As Char
        Dim Status As Char
        Dim Status_Old As Char
        ''' <summary>
        ''' String fields start as Nothing in a new or default record, not as an empty string. Len
        ''' and the &amp; operator treat Nothing as empty, but an instance method such as Trim()
        ''' called on it throws NullReferenceException.
        ''' </summary>
        Dim Access_Mode As String
        Dim Path As String
        Dim File_Name As String
        Dim File_Kaku As String
    End Structure

    ''' <summary>
    ''' One aggregate record. Path and File_Name are the fields the view module searches, replaces
    ''' and sorts on. As a Structure it is copied on assignment, so moving records between tables
    ''' never shares them.
    ''' </summary>
    Public Structure Dummy_History_Aggregate_Data
        Dim Entry As Integer
        Dim Ext_Entry As Short

        Dim Access_Date As DateTime
        ''' <summary>
        ''' Data_Entry and the four event counters are Long (64-bit). They can hold totals above
        ''' 2,147,483,647, which the Integer Entry field cannot.
        ''' </summary>
        Dim Data_Entry As Long
        Dim Changed As Long
        Dim Created As Long
        Dim Deleted As Long
        Dim Renamed As Long
        Dim Type As Char
        Dim ID As Char

        Dim Status As Char
        Dim Status_Old As Char

        Dim Access_Mode As String
        Dim Path As String
        Dim File_Name As String
        Dim File_Kaku As String
    End Structure

    ''' <summary>
    ''' One file found in the history folder. Size is an Integer, so the folder routines convert the
    ''' file length with CInt, which throws OverflowException above 2,147,483,647 bytes.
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
    ''' One line of the rotating activity log. Time holds HH:mm:ss, and Log begins with the slot
    ''' number and a comma.
    ''' </summary>
    Public Structure Dummy_Watcher_Log
        ''' <summary>
        ''' Entry is a Short, the same type as dcLog_Save_Max_Entry, so slot numbers up to 500 fit
        ''' well inside its range.
        ''' </summary>
        Dim Entry As Short
        Dim Title As String
        Dim Time As String
        Dim Log As String
    End Structure
    '------------------------------------------------------------------

    Public dcProgram_Name As String = "Access_History"
    ''' <summary>
    ''' Module fields with initialisers are set once, in declaration order, before the module is
    ''' first used. Version and revision are Strings rather than numbers, so the leading zero in
    ''' "02" and "00" is kept, and a numeric comparison would need an explicit conversion.
    ''' </summary>
    Public dcProgram_Version As String = "02"
    Public dcProgram_Revision As String = "00"
    Public dcProgram_key_Version As Short = 1
    Public dcProgram_key_Number As Short = 1

    Public dcProgram_Copyright As String = "< Copyright(C) 2022 Sample Works > "
    Public dcProgram_Mail As String = "< mail : support@mail.example >"

    '//  Registry path/File
    Public dcProgram_Reg_Key As String = "Software\Access_History"
    Public dcProgram_Reg_Version As String = "00"
    Public dcProgram_Reg_Revision As String = "00"
    Public dcProgram_Reg_Key_Version As Short = 0
    Public dcProgram_Reg_Key_Number As Short = 0

    ''' <summary>
    ''' Nothing in this module replaces this value, so within this module it stays the literal eight
    ''' letters shown.
    ''' </summary>
    Public dcProgram_Reg_Setup_Date As String = "yyyymmdd"
    Public dcProgram_Reg_Mode As String = ""

    Public dcProgram_Folder_Mode As String = ""
    Public dcProgram_Cooperation_Mode As String = ""
    Public dcProgram_key_Status As String = ""

    ''' <summary>
    ''' Assigning a one-character String literal to a Char needs implicit narrowing, which Visual
    ''' Basic accepts only with Option Strict Off. The same applies to every Char field initialised
    ''' this way below.
    ''' </summary>
    Public dcProgram_Reg_Master As Char = "0"
    Public dcProgram_Reg_Master_Key As String = "0000000000"
    Public dcProgram_Reg_Key_Count As Short = 0
    Public dcProgram_Protect_Index_Max_Entry As Short = 15

    '//  Process Date/Time area
    Public dcProgram_Time_Start As DateTime = DateTime.Now
    Public dcProgram_Time_ssss As Integer = 0

    '//  Process date area
    Public dcProgram_YyyyMmDd As String
    Public dcProgram_Proc_Date As String
    Public dcProgram_User_Name As String
    Public dcProgram_Host_Name As String
    '//  Process Date/Time area
    Public dcProgram_Time_Now As DateTime
    Public dcProgram_Time_Msg As String
    '//  Program Working file Sub Directory Name
    Public dcProgram_Home_Dir As String
    ''' <summary>
    ''' "\Proc", "\History" and "\Temp" begin with a backslash, so they can be appended directly to
    ''' a home folder path that has no trailing separator. A home path that already ends in a
    ''' backslash would produce a doubled one.
    ''' </summary>
    Public dcProgram_Proc_Dir As String = "\Proc"
    Public dcProgram_Proc_File_Dir As String
    Public dcProgram_Dir_Msg As String

    '//  History_File_Sub Directory Master file High Aggregate Area
    Public dcProgram_History_Home_Dir As String
    ''' <summary>
    ''' dcProgram_History_Dir and dcProgram_Aggregate_Dir hold the same "\History" text as two
    ''' separate fields. Changing one leaves the other as it was, so both must be edited together.
    ''' </summary>
    Public dcProgram_History_Dir As String = "\History"
    Public dcProgram_History_File_Dir As String

    Public dcProgram_Aggregate_Master_Path As String
    Public dcProgram_Aggregate_Master_Old_Path As String
    Public dcProgram_History_Master_Old_Path As String

    '* History Master File Area

    Public dcProgram_History_Master_Path As String
    Public dcProgram_History_Master_Area As String
    Public dcProgram_History_Master_Bk_Path As String
    Public dcProgram_History_Master_Bk_Date As String
    Public dcProgram_History_Write_Path As String

    ''' <summary>
    ''' This prefix and extension repeat dcProgram_Aggregate_Master_File and
    ''' dcProgram_Aggregate_Master_Ext exactly. They are independent fields, so an edit to one pair
    ''' does not carry over to the other.
    ''' </summary>
    Public dcProgram_History_Master_File As String = "History_Aggregate_Master_"
    Public dcProgram_History_Master_SUB As String = "yyyymm"
    Public dcProgram_History_Master_Ext As String = ".Master_Aggregate"
    Public dcProgram_Aggregate_Dir As String = "\History"

    Public dcProgram_Aggregate_Master_File As String = "History_Aggregate_Master_"
    ''' <summary>
    ''' Placeholder only. The folder module replaces it with the current year and month as yyyyMM
    ''' before building the master path.
    ''' </summary>
    Public dcProgram_Aggregate_Master_SUB As String = "yyyymm"
    ''' <summary>
    ''' The folder listing and the age-based delete match this extension as literal text, so a
    ''' change here must be made there too.
    ''' </summary>
    Public dcProgram_Aggregate_Master_Ext As String = ".Master_Aggregate"

    ''' <summary>
    ''' The value is the literal text "Folder(" including the opening parenthesis. Nothing in this
    ''' module supplies a closing one.
    ''' </summary>
    Public dcProgram_History_Master_Folder As String = "Folder("

    Public dcProgram_History_Master_Bk_No As Integer = 0

    Public dcProgram_History_Master_Bk_Entry As Integer = 1

    Public dcProgram_History_Process_File_NO As Short = 0

    Public dcProgram_Temp_Dir As String = "\Temp"
    Public dcProgram_Temp_File_Dir As String
    Public dcProgram_Temp_Log_Path As String
    Public dcProgram_Temp_Log_Name As String = "Access_History_Aggregate_Log_"
    Public dcProgram_Temp_Log_File As String
    Public dcProgram_Temp_Save_File_Name As String

    '   Common     now date/Time Area
    Public dcProgram_Now_Date As String
    Public dcProgram_Now_Time As String
    Public dcProgram_Now_Mode As String

    Public dcProgram_File_Error As String
    Public dcProgram_File_Error_Name As String
    Public dcProgram_File_Error_Mode As String
    Public dcProgram_File_Error_Path As String
    Public dcProgram_File_Error_Return As String

    Public dcProgram_ReStart_Count As Short = 30
    Public dcProgram_ReStart_Check_Count As Short = 0

    ''' <summary>
    ''' DirectoryInfo and FileInfo come from the imported System.IO namespace. Both start as
    ''' Nothing, so their members cannot be read until an object has been assigned.
    ''' </summary>
    Public dfDir_Info As DirectoryInfo
    Public dfFile_Info As FileInfo

    Public dtMousePoint As Point
    '=
    Public dcCommand_Entry As Short = 0
    ''' <summary>
    ''' The four command slots have no initialiser, so each is Nothing until assigned.
    ''' dcCommand_Mode and dcCommand_Cmmand_Path start as empty strings instead.
    ''' </summary>
    Public dcCommand_Cmmand_001 As String
    Public dcCommand_Cmmand_002 As String
    Public dcCommand_Cmmand_003 As String
    Public dcCommand_Cmmand_004 As String
    Public dcCommand_Mode As String = ""
    ''' <summary>
    ''' The default is the text "Non Error", so a test for an empty or Nothing value will not detect
    ''' the no-error state.
    ''' </summary>
    Public dcCommand_Error As String = "Non Error"
    Public dcCommand_Cmmand_Path As String = ""
    '=
    Public dtOption_Form_Value As Integer
    '=
    Public dcWindows_Size_Mode As Short
    ''' <summary>
    ''' Window sizes and positions are Short, so assigning a value above 32767 throws
    ''' OverflowException under Visual Basic's default integer overflow checks.
    ''' </summary>
    Public dcWindows_Maximized_Height As Short
    Public dcWindows_Maximized_Width As Short
    '=
    Public dcWindows_Max_Height As Short
    Public dcWindows_Max_Width As Short
    Public dcWindows_Top As Short
    Public dcWindows_Top_020 As Short
    Public dcWindows_Close_Top As Short
    '=
    Public dcWindows_Left As Short
    Public dcWindows_Right As Short

    Public dcWindows_Height As Short
    Public dcWindows_Width As Short
    Public dcWindows_Form As String
    Public dcWindows_Request As String
    '=
    Public dtWindows_File_Desktop As String
    Public dtWindows_File_My_Documents As String
    Public dtWindows_File_Root_Path As String
    Public dtWindows_File_User_Path As String
    Public dtWindows_File_UserProfile As String

    '=
    Public dtMode_Option_Select_10 As Integer = 0
    Public dtMode_Option_Select_11 As Integer = 0

    '=
    Public dtOption_Form_Top As Integer = 0
    Public dtOption_Form_Left As Integer = 0
    Public dtOption_Form_Width As Integer = 0
    Public dtOption_Form_Height As Integer = 0
    ''' <summary>
    ''' The starting status is the text "INIT". Under the default Option Compare Binary, string
    ''' comparisons against it are case-sensitive.
    ''' </summary>
    Public dtOption_Form_Status As String = "INIT"

    Public dtOption_Disply As Integer = 0
    Public dtOption_Image_Size As Integer = 0

    ''' <summary>
    ''' These four folder fields hold the seven-letter text "Nothing", not the Nothing keyword.
    ''' IsNothing and Is Nothing tests return False for them, so only a string comparison detects
    ''' this unset value.
    ''' </summary>
    Public dtOption_Folder_01 As String = "Nothing"
    Public dtOption_Folder_02 As String = "Nothing"
    Public dtOption_Folder_03 As String = "Nothing"

    Public dtOption_Home_Dir As String = "Nothing"

    ''' <summary>
    ''' The option selectors run from _00 to _119, giving 120 Integer fields. All start at 0 except
    ''' _12 (5), _13 (30), _20 (5), _25 (2), _31 to _33 (1), _39 (10), _41 (1), _61 (5), _62 (25)
    ''' and _63 (15). A reset to defaults must restore those values rather than zero.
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
    ''' <summary>
    ''' Age threshold in days for the master delete. A file is removed when its age is at least
    ''' this, so at 0 every .Master_Aggregate file in the history folder qualifies.
    ''' </summary>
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

    '=
    Public dsMsgDialog_Msg As String
    ''' <summary>
    ''' The dialog message and answer start as Nothing. dsMsgDialog_Mouse_Point is a Point
    ''' structure, so it starts at (0, 0) rather than Nothing.
    ''' </summary>
    Public dsMsgDialog_Anser As String
    Public dsMsgDialog_Mouse_Point As Point
    '=
    Public dcLog_Save_Title As String
    Public dcLog_Save_Log As String


    '=
    Public dcProgram_Msg_Title As String
    Public dcProgram_Msg_Version As String
    Public dcProgram_Msg_User As String

    Public dtProgram_Process As Integer
    Public dtProgram_Process_ID As Integer
    Public dtProgram_Point As Point


    ''' <summary>
    ''' These four fields are Strings, not registry key objects. They hold text only and own no
    ''' handle that would need closing.
    ''' </summary>
    Public drProgram_Version_OpenSubKey As String
    Public drProgram_Option_OpenSubKey As String
    Public drProgram_Color_OpenSubKey As String
    Public drProgram_Count_OpenSubKey As String

    '=
    Public dtHistory_Aggregate_Form_Menu As String
    Public dtHistory_Aggregate_Form_Mode As String

    ''' <summary>
    ''' These geometry fields are Short, while the shrink height and width declared further down are
    ''' Integer. Moving a value from an Integer into one of these throws OverflowException above
    ''' 32767.
    ''' </summary>
    Public dtHistory_Aggregate_Form_Top As Short
    Public dtHistory_Aggregate_Form_Left As Short
    Public dtHistory_Aggregate_Form_Width As Short
    Public dtHistory_Aggregate_Form_Height As Short

    Public dtHistory_Aggregate_Form_Shrink_Top As Short
    Public dtHistory_Aggregate_Form_Shrink_Left As Short

    Public dtHistory_Aggregate_Form_Msg_Top As Short
    Public dtHistory_Aggregate_Form_Msg_Left As Short

    Public dtHistory_Aggregate_Form_Init_Mode As String

    Public dtHistory_Folder_Extension As String
    Public dtHistory_Folder_Path As String
    ''' <summary>
    ''' Holds the current month's master file details only while dtHistory_Folder_Master_Status is
    ''' "F".
    ''' </summary>
    Public dtHistory_Folder_Master As Dummy_History_Folder
    ''' <summary>
    ''' dtHistory_Folder_Read is a separate value. Copying it into the dtHistory_Folder table copies
    ''' its fields, so reusing it for the next file leaves entries already stored unchanged.
    ''' </summary>
    Public dtHistory_Folder_Read As Dummy_History_Folder
    ''' <summary>
    ''' A Char field with no initialiser holds ChrW(0) until assigned.
    ''' </summary>
    Public dtHistory_Data_Check As Char

    Public dtHistory_Data_Read As Dummy_History_Data
    Public dtHistory_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' Nothing in this module assigns dtHistory_Data_Init, so as declared it holds only defaults:
    ''' zero numbers, DateTime.MinValue, ChrW(0) Chars and Nothing Strings. Assigning it to another
    ''' record copies those defaults over every field.
    ''' </summary>
    Public dtHistory_Data_Init As Dummy_History_Data
    '=
    Public dtHistory_Aggregate_Master_Entry As Integer
    ''' <summary>
    ''' The aggregate counters are Integer, while the folder and history counters further down are
    ''' Short. In both cases an index outside the matching array's bounds throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public dtHistory_Aggregate_Write_Entry As Integer
    Public dtHistory_Aggregate_Master_Use_Entry As Integer

    ''' <summary>
    ''' A single record, separate from the dtHistory_Aggregate_Master table. The find and replace
    ''' routine reads and writes this one.
    ''' </summary>
    Public dtHistory_Aggregate_Master_Data As Dummy_History_Aggregate_Data

    Public dtHistory_Aggregate_Data_Entry As Integer
    Public dtHistory_Aggregate_Data_Proc_Entry As Integer
    Public dtHistory_Aggregate_Data_Save_Entry As Integer

    Public dtHistory_Aggregate_Data_Use_Entry As Integer
    Public dtHistory_Aggregate_Data_Save_Use_Entry As Integer

    ''' <summary>
    ''' Read, Edit, Save and Init are four independent records of the same shape. Copying one to
    ''' another duplicates its values, and because Strings are immutable, changing a String field in
    ''' one copy never shows in the other.
    ''' </summary>
    Public dtHistory_Aggregate_Data_Read As Dummy_History_Aggregate_Data
    Public dtHistory_Aggregate_Data_Edit As Dummy_History_Aggregate_Data
    Public dtHistory_Aggregate_Data_Save As Dummy_History_Aggregate_Data
    ''' <summary>
    ''' Like dtHistory_Data_Init, this record is never assigned in this module, so it holds only
    ''' default values.
    ''' </summary>
    Public dtHistory_Aggregate_Data_Init As Dummy_History_Aggregate_Data

    Public dtHistory_Menu_Form_Top As Short
    Public dtHistory_Menu_Form_Left As Short
    Public dtHistory_Menu_Form_Height As Short
    Public dtHistory_Menu_Form_Width As Short
    '=
    Public dtShort_Mag_Mode As String

    ''' <summary>
    ''' The short-message fields mix the prefixes "Mag" and "Msg". Each name is a distinct field, so
    ''' typing the other spelling refers to a different field or to none.
    ''' </summary>
    Public dtShort_Mag_Top As Short
    Public dtShort_Msg_Left As Short
    Public dtShort_Msg_Width As Short

    Public dtShort_Msg_Call_Proc As String
    Public dtShort_Mag As String
    Public dtShort_Mag_Time As Integer
    Public dtShort_Mag_Wait_Timer As Integer
    Public dtShort_Msg_Loop As Short

    '=================================================================

    '  dtHistory_ XXXXXX Table ( Control  Resord  Area    )

    Public dtOption_File_Date As String = ""
    ''' <summary>
    ''' These control fields start as empty strings or 0 rather than Nothing, so string functions
    ''' and comparisons on them work before any value is loaded.
    ''' </summary>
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
        ''' Watcher_Data is the only String in the structure and is Nothing in a default instance.
        ''' Every counter is Int64, the same type as Long, and starts at 0.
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
    ''' Sum and Count are two separate values of the same structure. Assigning one to the other
    ''' copies every counter at that moment rather than linking the two.
    ''' </summary>
    Public dcProgram_Count_Sum As Dummy_Watcher_Data
    Public dcProgram_Count As Dummy_Watcher_Data

    '   Log Output Mode (Saara Save attribute)
    Public dcLog_Output_Mode As Char = "N"      'Y=Output N=Non Output

    ''' <summary>
    ''' Entry and Count start at 0 and are Short, the same type as the 500 maximum.
    ''' </summary>
    Public dcLog_Save_Entry As Short = 0
    Public dcLog_Save_Count As Short = 0
    ''' <summary>
    ''' Sb_Log_Save_Load wraps at this value minus 1, so 499 slots are used in rotation.
    ''' </summary>
    Public dcLog_Save_Max_Entry As Short = 500
    ''' <summary>
    ''' Upper bound Max + 1 gives indices 0 to 501. Keep the maximum declared above the array:
    ''' module fields are initialised top to bottom, and a maximum declared below would still be 0
    ''' here.
    ''' </summary>
    Public dcLog_Save_Data(dcLog_Save_Max_Entry + 1) As Dummy_Watcher_Log

    '     * dtHistory_Folder
    'Form Init
    Public dtHistory_Form_Top As Short = 0
    Public dtHistory_Form_Width As Short = 180
    Public dtHistory_Form_Height As Short = 30

    ''' <summary>
    ''' The visibility and open flags start as "S" and "O". Char comparison is exact under Option
    ''' Compare Binary, so any test must use the same uppercase character.
    ''' </summary>
    Public dtHistory_Aggregate_Form_Visible As Char = "S"
    Public dtHistory_Aggregate_Form_Open As Char = "O"

    ''' <summary>
    ''' These two shrink sizes are Integer, unlike the Short shrink position fields declared earlier
    ''' in the module.
    ''' </summary>
    Public dtHistory_Aggregate_Form_Shrink_Height As Integer = 760
    Public dtHistory_Aggregate_Form_Shrink_Width As Integer = 1100

    ''' <summary>
    ''' The folder counters are Short. The maximum of 700 and the array bound of 701 both sit well
    ''' inside the Short range.
    ''' </summary>
    Public dtHistory_Folder_Entry As Short = 0
    Public dtHistory_Folder_Sort_Entry As Short = 0
    Public dtHistory_Folder_Use_Entry As Short = 0
    Public dtHistory_Folder_Max_Entry As Short = 700
    ''' <summary>
    ''' Indices 0 to 701. The folder listings fill from index 0, and the sorted listing stops at 700
    ''' entries.
    ''' </summary>
    Public dtHistory_Folder(dtHistory_Folder_Max_Entry + 1) As Dummy_History_Folder

    ''' <summary>
    ''' "N" until the current month's master file is found, then "F".
    ''' </summary>
    Public dtHistory_Folder_Master_Status As Char = "N"

    Public dtHistory_Data_Entry As Short = 0
    Public dtHistory_Data_Sort_Entry As Short = 0
    Public dtHistory_Data_Proc_Entry As Short = 0
    Public dtHistory_Data_Use_Entry As Short = 0
    Public dtHistory_Data_Max_Entry As Short = 320

    ''' <summary>
    ''' dtHistory_Save keeps its own four counters. Advancing dtHistory_Data_Use_Entry leaves
    ''' dtHistory_Save_Use_Entry untouched, and each must be kept within its own table's bounds.
    ''' </summary>
    Public dtHistory_Save_Entry As Short = 0
    Public dtHistory_Save_Sort_Entry As Short = 0
    Public dtHistory_Save_Proc_Entry As Short = 0
    Public dtHistory_Save_Use_Entry As Short = 0

    ''' <summary>
    ''' Both tables have indices 0 to 321 from the 320 maximum; dtHistory_Save shares
    ''' dtHistory_Data's maximum.
    ''' </summary>
    Public dtHistory_Data(dtHistory_Data_Max_Entry + 1) As Dummy_History_Data
    Public dtHistory_Save(dtHistory_Data_Max_Entry + 1) As Dummy_History_Data

    Public dtHistory_Aggregate_Master_Max_Entry As Integer = 2000
    ''' <summary>
    ''' The view maximum of 99999 sizes no array in this module. It must be an Integer because 99999
    ''' exceeds the Short limit of 32767.
    ''' </summary>
    Public dtHistory_Aggregate_Master_View_Max_Entry As Integer = 99999


    ''' <summary>
    ''' Indices 0 to 2001. The sort uses 1 to dtHistory_Aggregate_Master_Use_Entry and never slot 0.
    ''' </summary>
    Public dtHistory_Aggregate_Master(dtHistory_Aggregate_Master_Max_Entry + 1) As Dummy_History_Aggregate_Data

    Public dtHistory_Aggregate_Data_Max_Entry As Integer = 300
    ''' <summary>
    ''' Indices 0 to 301 from the 300 maximum.
    ''' </summary>
    Public dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Max_Entry + 1) As Dummy_History_Aggregate_Data

    '=
    '//  History_Short_Mag_Area
    Public dtHistory_Menu_Ksy_Mode As String = ""
    Public dtShort_Mag_Entry As Short = 0
    Public dtShort_Wait As Char = "I"

    Public dtShort_Msg_Max_Entry As Short = 15

    ''' <summary>
    ''' One short-message slot. Top, Left and Width are Short like the other screen positions, and
    ''' in an unused slot Status is ChrW(0) while Coll_Proc and Msg are Nothing.
    ''' </summary>
    Public Structure DUmmy_dtShort
        Dim Status As Char
        Dim Top As Short
        Dim Left As Short
        Dim Width As Short
        Dim Coll_Proc As String
        Dim Msg As String

    End Structure
    ''' <summary>
    ''' Indices 0 to 16 for a maximum of 15.
    ''' </summary>
    Public dtShort_Data(dtShort_Msg_Max_Entry + 1) As DUmmy_dtShort


    ''' <summary>
    ''' First-run setup: colour tables, working tables, start time, dates, then user and host names.
    ''' </summary>
    Public Sub History_Module_Table_Sub_First_Initilaize()
        '------------------------------------------------------
        Dim wx_time_Before As DateTime = Now
        ' wx_Youbi receives DayOfWeek converted to an Integer, which is 0 for Sunday through 6 for
        ' Saturday.
        Dim wx_Youbi As Integer

        ' The colour tables are set up before the working tables, and both run before any date or
        ' name field below is filled.
        Call History_Module_Table_Color_First_Initilaize()

        Call History_Aggregate_Module_Table_Initilaize()


        ' This overwrites the stamp the module initialiser set when the module was first used.
        ' Because it comes after both setup calls, their running time is excluded from the
        ' recorded start.
        dcProgram_Time_Start = DateTime.Now

        Format(Now, "HHmmss")
        ' Eight digits: year, month, day.
        dtOption_Proc_Date = Format(Now, "yyyyMMdd")
        ' Year, Month, Day and the weekday all come from the single wx_time_Before value, so they
        ' always describe the same day. The & operator writes the numbers without zero padding, so
        ' day 5 of month 3 appears as 3月5日, not 03月05日. The text therefore varies in length,
        ' unlike the fixed eight digits of dtOption_Proc_Date.
        dcProgram_YyyyMmDd = Year(wx_time_Before) & "年" & Month(wx_time_Before) & "月" & Microsoft.VisualBasic.DateAndTime.Day(wx_time_Before) & "日"
        ' DayOfWeek counts 0 for Sunday to 6 for Saturday; each case appends the matching weekday
        ' mark.
        wx_Youbi = wx_time_Before.DayOfWeek
        ' DayOfWeek yields only 0 to 6 and each has a Case, so exactly one weekday mark is
        ' appended on every run even without a Case Else.
        Select Case wx_Youbi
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
        End Select

        ' SystemInformation.UserName returns the name of the user associated with the current
        ' thread, read once here and kept for the rest of the run.
        dcProgram_User_Name = Windows.Forms.SystemInformation.UserName
        ' Dns.GetHostName throws SocketException when the name cannot be resolved, and nothing
        ' here catches it.
        dcProgram_Host_Name = System.Net.Dns.GetHostName()

    End Sub


End Module

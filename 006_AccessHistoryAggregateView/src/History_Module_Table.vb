''' <summary>
''' Holds the program's shared state as public module fields: program and registry settings, folder
''' and file-name pieces for the aggregate master, temp, save and log files, window and form
''' geometry, option values, and fixed-size record tables built from structures declared here. Most
''' tables are arrays whose upper bound comes from a Max_Entry or Last_Entry field declared above
''' them. That bound is read once, when the module's fields are initialized, so changing the field
''' later does not resize the array. Many tables sit beside single Read, Edit, Init, Dump or Save
''' records of the same structure; being value types, these are copies, not views into the table.
''' The one Sub sets up startup state: it calls two initializers in other modules, fills the
''' width-to-font table, and records the start time, date texts, user name and host name.
''' </summary>
Module History_Module_Table
    '
    Public dcProgram_Name As String = "Access_History"
    ''' <summary>
    ''' Version and revision are kept as two-digit text, so the leading zero survives. While both
    ''' sides have two digits, text order matches numeric order: "02" sorts before "10".
    ''' </summary>
    Public dcProgram_Version As String = "02"
    Public dcProgram_Revision As String = "00"
    ''' <summary>
    ''' These start at 1, while their registry counterparts further down start at 0, so the two
    ''' pairs differ until something assigns one from the other.
    ''' </summary>
    Public dcProgram_key_Version As Short = 1
    Public dcProgram_key_Number As Short = 1
    Public dcProgram_Copyright As String = "< Copyright(C) 2022 Sample Works > "
    Public dcProgram_Mail As String = "< mail : user@mail.example >"
    ''' <summary>
    ''' Both values are Short, so neither can be set above 32767.
    ''' </summary>
    Public dtProgram_Process_Check As Short = 30
    Public dtProgram_Process_Sleep_Time As Short = 1000
    '
    Public dcProgram_Msg_Title As String
    Public dcProgram_Msg_Version As String
    Public dcProgram_Msg_User As String
    '
    Public dtProgram_Process As Integer
    Public dtProgram_Process_ID As Integer
    Public dtProgram_Point As Point
    '        
    '   20230316 Reg
    '
    Public dcProgram_Reg_Key As String = "Software\Access_History"
    ''' <summary>
    ''' The registry version and revision start as "00", while the program version above is "02".
    ''' </summary>
    Public dcProgram_Reg_Version As String = "00"
    Public dcProgram_Reg_Revision As String = "00"
    Public dcProgram_Reg_Key_Version As Short = 0
    Public dcProgram_Reg_Key_Number As Short = 0
    ''' <summary>
    ''' This holds the literal text yyyymmdd until something assigns it; nothing here passes it
    ''' through Format. In a .NET date pattern, lowercase mm would mean minutes; the patterns
    ''' further down use MM for the month.
    ''' </summary>
    Public dcProgram_Reg_Setup_Date As String = "yyyymmdd"
    ''' <summary>
    ''' These three mode strings start as empty text, while the four OpenSubKey fields below start
    ''' as Nothing.
    ''' </summary>
    Public dcProgram_Reg_Mode As String = ""
    Public dcProgram_Folder_Mode As String = ""
    Public dcProgram_Cooperation_Mode As String = ""
    ''' <summary>
    ''' These are declared String, so they hold key names or paths as text, not open RegistryKey
    ''' handles that would need closing.
    ''' </summary>
    Public drProgram_Version_OpenSubKey As String
    Public drProgram_Option_OpenSubKey As String
    Public drProgram_Color_OpenSubKey As String
    Public drProgram_Count_OpenSubKey As String
    '
    Public dcProgram_key_Status As String = ""
    Public dcProgram_Reg_Master As Char = "0"
    Public dcProgram_Reg_Master_Key As String = "0000000000"
    ''' <summary>
    ''' This count is Short and starts at 0.
    ''' </summary>
    Public dcProgram_Reg_Key_Count As Short = 0

    ''' <summary>
    ''' There are 15 fields, listed below as 00 to 14.
    ''' </summary>
    Public dcProgram_Protect_Index_Max_Entry As Short = 15
    'Protect_Index(0 To 14)
    '  (00) Status         　as String
    '  (01) Setup_Date     　as String
    '  (02) File_Path      　as String
    '  (03) Access_Date_Time as Date
    '  (04) Access_Date      as String
    '  (05) FileName        　as String
    '  (06) Extension       　as String
    '  (07) Access_Process  　as String
    '  (08) Access_Count     　as Short
    '  (09) Free            　as String
    '  (10) Command_Type    　as Char
    '  (11) Command_Program 　as String
    '  (12) Command_Option    as String
    '  (13) Comment         　as String
    '  (14) Others            as String
    '
    '   20230321 Folder
    Public dcProgram_Time_Start As DateTime = DateTime.Now
    ''' <summary>
    ''' The literal 0000 is just the Integer 0; leading zeros in a numeric literal carry no width.
    ''' </summary>
    Public dcProgram_Time_ssss As Integer = 0000
    ''' <summary>
    ''' The startup Sub fills this with the year, month and day, each followed by a unit character,
    ''' and then a weekday mark.
    ''' </summary>
    Public dcProgram_YyyyMmDd As String
    Public dcProgram_Proc_Date As String
    ''' <summary>
    ''' The startup Sub fills these two from SystemInformation.UserName and Dns.GetHostName.
    ''' </summary>
    Public dcProgram_User_Name As String
    Public dcProgram_Host_Name As String
    Public dcProgram_Time_Now As DateTime
    Public dcProgram_Time_Msg As String
    '
    Public dcProgram_Home_Dir As String
    ''' <summary>
    ''' These folder names start with a backslash. Plain joining onto a base path with no trailing
    ''' separator gives a valid path; a base that ends in a separator gives a doubled one.
    ''' </summary>
    Public dcProgram_Proc_Dir As String = "\Proc"
    ''' <summary>
    ''' Each Dir field with a literal value has a matching File_Dir field, and every File_Dir field
    ''' starts as Nothing.
    ''' </summary>
    Public dcProgram_Proc_File_Dir As String
    Public dcProgram_History_Dir As String = "\History"
    Public dcProgram_History_Home_Dir As String
    Public dcProgram_History_File_Dir As String
    Public dcProgram_Aggregate_Master_Path As String
    Public dcProgram_Aggregate_Master_Temp_Path As String
    Public dcProgram_Aggregate_Master_Save_Path As String
    ''' <summary>
    ''' The Master, Temp and Save groups each split a file name into a prefix ending in an
    ''' underscore, a date pattern and an extension.
    ''' </summary>
    Public dcProgram_Aggregate_Master_File As String = "History_Aggregate_Master_"
    ''' <summary>
    ''' This field holds a format pattern, not a date. The same yyyyMM text is repeated in
    ''' Aggregate_Temp_Sub and Aggregate_Save_Date_MM, so a change to the date part of the names has
    ''' to be made in each one. Passed to Format, yyyyMM gives six digits: the four-digit year, then
    ''' the month padded to two digits.
    ''' </summary>
    Public dcProgram_Aggregate_Master_SUB As String = "yyyyMM"
    Public dcProgram_Aggregate_Master_Date_yyyymm As String
    ''' <summary>
    ''' The extensions include their leading dot, so they can be appended straight after the date
    ''' part without adding one.
    ''' </summary>
    Public dcProgram_Aggregate_Master_Ext As String = ".Master_Aggregate"
    Public dcProgram_Aggregate_Master_Data_Ext As String
    Public dcProgram_Aggregate_Master_File_Name As String
    Public dcProgram_Aggregate_Temp_Path As String
    Public dcProgram_Aggregate_Temp_File As String = "History_Aggregate_Temp_"
    Public dcProgram_Aggregate_Temp_Sub As String = "yyyyMM"
    Public dcProgram_Aggregate_Temp_Ext As String = ".Temp_Aggregate"
    Public dcProgram_Aggregate_Temp_File_Name As String
    Public dcProgram_Aggregate_Save_File As String = "History_Aggregate_Save_"
    Public dcProgram_Aggregate_Save_Date_MM As String = "yyyyMM"
    ''' <summary>
    ''' In these patterns, MM is the month and HH the 24-hour hour, so Save_Date gives eight digits
    ''' and Save_Time six, from 000000 to 235959. Changing the case of a letter changes the meaning;
    ''' for example, mm would be minutes.
    ''' </summary>
    Public dcProgram_Aggregate_Save_Date As String = "yyyyMMdd"
    Public dcProgram_Aggregate_Save_Time As String = "HHmmss"
    Public dcProgram_Aggregate_Save_Ext As String = ".Save_Aggregate"
    Public dcProgram_Aggregate_Process_Path As String
    Public dcProgram_Aggregate_Accesss_Process_File As String = "History_Data_View_"
    ''' <summary>
    ''' This is a complete file name with its own extension, unlike the prefixes above, which still
    ''' need a date part and an extension.
    ''' </summary>
    Public dcProgram_History_Aggregate_Param As String = "Access_History_Aggregate_Proc.Param"
    Public dcProgram_View_Dir As String = "\Save"
    Public dcProgram_View_File_Dir As String
    Public dcProgram_Watcher_Dir As String = "\Watcher"
    Public dcProgram_Watcher_File_Dir As String
    ''' <summary>
    ''' Unlike the folder names, the file names here carry no leading backslash, so joining one onto
    ''' a folder path needs a separator added.
    ''' </summary>
    Public dcProgram_Extension_Data_Name As String = "Extension_Data.txt"
    Public dcProgram_Temp_Dir As String = "\Temp"
    Public dcProgram_Temp_File_Dir As String
    Public dcProgram_Temp_Log_Path As String
    ''' <summary>
    ''' This log name ends in an underscore, so it is a prefix that still needs a suffix and an
    ''' extension.
    ''' </summary>
    Public dcProgram_Temp_Log_Name As String = "Access_History_Aggregate_View_Log_"
    Public dcProgram_Temp_Log_File As String
    Public dcProgram_Temp_Save_File_Name As String
    Public dcProgram_Now_Date As String
    Public dcProgram_Now_Time As String
    Public dcProgram_Now_Mode As String
    '
    Public dcProgram_File_Error As String
    Public dcProgram_File_Error_Name As String
    Public dcProgram_File_Error_Mode As String
    Public dcProgram_File_Error_Path As String
    Public dcProgram_File_Error_Return As String
    '
    '   about program reStart
    Public dcProgram_ReStart_Count As Short = 30
    Public dcProgram_ReStart_Check_Count As Short = 0
    '
    Public dfDir_Info As IO.DirectoryInfo
    Public dfFile_Info As IO.FileInfo
    '
    '　Window Object
    Public dtMousePoint As Point
    Public dtOption_Form_Value As Integer
    ''' <summary>
    ''' These window sizes are Short, while Windows Forms sizes and positions are Integer. Assigning
    ''' a form's Height or Width here narrows the value, and a value above 32767 throws
    ''' OverflowException.
    ''' </summary>
    Public dcWindows_Size_Mode As Short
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
    Public dcWindows_Request As String

    '   file window dislovet window
    Public dtWindows_File_Desktop As String
    Public dtWindows_File_My_Documents As String
    Public dtWindows_File_Root_Path As String

    Public dtWindows_File_User_Path As String
    Public dtWindows_File_UserProfile As String
    '
    Public dsMsgDialog_Msg As String
    ''' <summary>
    ''' The dialog answer is text and starts as Nothing, so a check for a given answer compares
    ''' strings.
    ''' </summary>
    Public dsMsgDialog_Anser As String
    Public dsMsgDialog_Mouse_Point As Point
    '
    Public dcLog_Save_Title As String
    Public dcLog_Save_Log As String
    ''' <summary>
    ''' The output mode is one Char, starting as N.
    ''' </summary>
    Public dcLog_Output_Mode As Char = "N"
    ''' <summary>
    ''' VB checks integer overflow by default, so adding past 32767 to any of these Short counters
    ''' throws OverflowException rather than wrapping.
    ''' </summary>
    Public dcLog_Save_Entry As Short = 0
    Public dcLog_Save_Count As Short = 0
    Public dcLog_Save_Max_Entry As Short = 500
    '
    Public dcLog_Save_Data(dcLog_Save_Max_Entry + 1) As Dummy_Watcher_Log
    '
    Public dtProcess_Data_Status As Char = "N"
    Public dtProcess_Data_Entry As Short = 0
    Public dtProcess_Data_Title As String
    Public dtProcess_Data_Mode As String = "None"
    ''' <summary>
    ''' These two are standalone structure values. Assigning one to the other copies every field, so
    ''' an edit to the Edit copy leaves the Read copy unchanged.
    ''' </summary>
    Public dtProcess_Data_Read As Dummy_Watcher_Processes
    Public dtProcess_Data_Edit As Dummy_Watcher_Processes
    '
    Public Structure Dummy_Watcher_Log
        ''' <summary>
        ''' Each log row keeps a Short entry number and three texts. Time is a String, so rows
        ''' ordered by Time are ordered as text.
        ''' </summary>
        Dim Entry As Short
        Dim Title As String
        Dim Time As String
        Dim Log As String
    End Structure
    '
    Public Structure Dummy_Watcher_Processes
        ''' <summary>
        ''' Every time value and every memory size in this structure is a String, so it holds text
        ''' that is already formatted; comparing or adding these values needs a parse first.
        ''' </summary>
        Dim Time As String
        Dim Base_Priority As Integer
        Dim Class_Priority As Integer
        ''' <summary>
        ''' Handle_Count is Short, so a count above 32767 does not fit.
        ''' </summary>
        Dim Handle_Count As Short
        Dim Process_Name As String
        ''' <summary>
        ''' Process_Id is Short, so assigning an id above 32767 overflows instead of storing it.
        ''' </summary>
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
    '
    '   20240526 History_Aggregate
    Public dtHistory_Aggregate_Form_Menu As String
    Public dtHistory_Aggregate_Form_Mode As String
    Public dtHistory_Aggregate_Form_Type As String
    Public dtHistory_Aggregate_Form_Path As String
    Public dtHistory_Aggregate_Form_Top As Short
    Public dtHistory_Aggregate_Form_Left As Short
    ' Nomal
    Public dtHistory_Aggregate_Form_Width As Short '  1606
    Public dtHistory_Aggregate_Form_Height As Short '  736
    ''' <summary>
    ''' The message position is kept apart from the form position, so the two can differ.
    ''' </summary>
    Public dtHistory_Aggregate_Form_Msg_Top As Short
    Public dtHistory_Aggregate_Form_Msg_Left As Short
    ' Mini D
    Public dtHistory_Aggregate_Form_Nomal_Top As Short
    Public dtHistory_Aggregate_Form_Nomal_Left As Short
    '
    '  600 => 784
    '  736 => 904
    '  760 => 926
    '
    '  1232 x 1606   100%
    '   784 x 1023    64%
    '   904 x 1179    75%
    '   926 x 1207    75%    1160
    '   
    '  1330 x 1736   100%
    '   850 x 1110    64%
    '   996 x 1300    75%
    '  1330 x 1736   100%    80%  1489
    '
    '  1050 x 1736   100%
    '   624 x 1032    64%？？  1.5625
    '   796 x 1317    76%
    '  1050 x 1736   100%
    '

    '   800 x 1400 => 1105
    '   700 x 1225 => 966
    '   600 x 1050 => 840
    '
    '   756 x 1205  63%   1.5920634920634
    '   852 x 1390 100%   1.631455399061
    '
    '   Application.Run(f_History_Aggregate_Main) => 改造 短冊化
    '

    Public dtHistory_Aggregate_Form_Nomal_Height As Integer = 760   'True_Height=1050  True_Width = 1736
    Public dtHistory_Aggregate_Form_Nomal_Width As Integer = 1540   ' 2680
    Public dtHistory_Aggregate_Form_Mini_Height As Integer = 600 'True_Height=1036  True_Width = 1348
    Public dtHistory_Aggregate_Form_Mini_Width As Integer = 1238 ' 1476  1140  1064
    ''' <summary>
    ''' Type inference applies only to locals, so this field and the next one are Object holding a
    ''' boxed Integer, not Integer fields.
    ''' </summary>
    Public dtHistory_Aggregate_Form_Left_Nomal_Panal = 340
    ''' <summary>
    ''' A field declared with no As clause compiles only with Option Strict Off. With that option
    ''' on, each of these would need an explicit type, and arithmetic on them is resolved at run
    ''' time.
    ''' </summary>
    Public dtHistory_Aggregate_Form_Left_Mini_Panal = 122
    '

    Public dtHistory_Aggregate_Form_Entry As Integer
    ''' <summary>
    ''' This must stay Integer: 99999 is above the Short maximum of 32767 that limits the other
    ''' Short entry counters.
    ''' </summary>
    Public dtHistory_Aggregate_Form_Max_Entry As Integer = 99999
    ''' <summary>
    ''' The sort mode is one Char, so it can hold a single letter and not a word.
    ''' </summary>
    Public dtHistory_Aggregate_Form_Init_Mode As String
    Public dtHistory_Aggregate_Form_Sort_Mode As Char
    '
    '   View
    Public dtHistory_View_Fome_Shrink_Line As Short
    Public dtHistory_View_Fome_Max_Line As Short

    Public dtHistory_View_File_Type As Char
    Public dtHistory_View_File_Name As String
    Public dtHistory_View_File_Kaku As String
    Public dtHistory_View_File_Path As String
    ''' <summary>
    ''' Path_Shrink_Width defaults to 740, while Path_Max_Width has no default and starts at 0.
    ''' </summary>
    Public dtHistory_View_Path_Shrink_Width As Short = 740
    Public dtHistory_View_Path_Max_Width As Short
    Public dtHistory_View_Page_Start As Short
    Public dtHistory_View_Entry As Short
    ''' <summary>
    ''' The view table below is sized from this value, so a larger table means raising this value
    ''' before the module is first used.
    ''' </summary>
    Public dtHistory_View_Max_Entry As Short = 1
    Public dtHistory_View_Use_Entry As Short
    ''' <summary>
    ''' A size of 1 plus one gives three slots, 0 to 2.
    ''' </summary>
    Public dtHistory_View(dtHistory_View_Max_Entry + 1) As Dummy_History_View
    '
    Public Structure Dummy_History_View
        Dim Entry As Short
        ''' <summary>
        ''' Both status fields are Chars. An unset Char is the null character, code 0, not a space
        ''' or a letter.
        ''' </summary>
        Dim Status As Char
        Dim Status_Org As Char
    End Structure
    '
    '   20240226
    Public dtFolder_View_Form_Top As Short
    Public dtFolder_View_Form_Left As Short
    ''' <summary>
    ''' The folder view form defaults to 724 wide and 397 high; its Top and Left start at 0.
    ''' </summary>
    Public dtFolder_View_Form_Width As Short = 724
    Public dtFolder_View_Form_Height As Short = 397
    Public dtFolder_View_File_Type As Char
    Public dtFolder_View_File_Name As String
    Public dtFolder_View_File_Path As String
    Public dtFolder_View_DriveList As String
    ''' <summary>
    ''' Sub_File starts as the Char N.
    ''' </summary>
    Public dtFolder_View_Sub_File As Char = "N"
    '
    '
    Public dtFolder_Select_Form_Top As Short
    Public dtFolder_Select_Form_Left As Short
    ''' <summary>
    ''' Select_Form_Mode starts as the text Init, and Select_Form_Return as the Char N.
    ''' </summary>
    Public dtFolder_Select_Form_Mode As String = "Init"
    Public dtFolder_Select_Form_Return As Char = "N"
    '
    '   20240228
    '
    Public dtHistory_Extension_Return As Char = "N"
    Public dtHistory_Extension_Entry As Short = 0
    ''' <summary>
    ''' Each of these two arrays has five slots, 0 to 4.
    ''' </summary>
    Public dtHistory_Extension_Kaku(4) As String
    Public dtHistory_Extension_Data(4) As String
    ''' <summary>
    ''' Extension_Form_Mode starts as Init, the same starting text as dtFolder_Select_Form_Mode.
    ''' </summary>
    Public dtHistory_Extension_Form_Mode As String = "Init"
    Public dtHistory_Extension_Add As String
    '
    '   20240302
    Public dtHistory_Folder_Extension As String
    Public dtHistory_Folder_Path As String
    '
    Public dtHistory_Folder_Entry As Short = 0
    Public dtHistory_Folder_Sort_Entry As Short = 0
    Public dtHistory_Folder_Use_Entry As Short = 0
    Public dtHistory_Folder_Max_Entry As Short = 700
    Public dtHistory_Folder_Master_Status As Char = "N"
    ''' <summary>
    ''' Master and Read are standalone Dummy_History_Folder values, not elements of the table below.
    ''' Storing one into a row copies every field.
    ''' </summary>
    Public dtHistory_Folder_Master As Dummy_History_Folder
    Public dtHistory_Folder_Read As Dummy_History_Folder
    ''' <summary>
    ''' The array has slots 0 to 701.
    ''' </summary>
    Public dtHistory_Folder(dtHistory_Folder_Max_Entry + 1) As Dummy_History_Folder
    '
    Public Structure Dummy_History_Folder
        ''' <summary>
        ''' A new or cleared row has Access_Date at DateTime.MinValue, Size at 0, and File_Name and
        ''' Path as Nothing.
        ''' </summary>
        Dim Access_Date As DateTime
        Dim Type As Char
        Dim Status As Char
        Dim File_Name As String
        ''' <summary>
        ''' Size is Integer, so a value above 2,147,483,647 cannot be stored here.
        ''' </summary>
        Dim Size As Integer
        Dim Path As String
    End Structure
    '
    Public dtHistory_Data_Entry As Short = 0
    Public dtHistory_Data_Sort_Entry As Short = 0
    Public dtHistory_Data_Proc_Entry As Short = 0
    Public dtHistory_Data_Use_Entry As Short = 0
    Public dtHistory_Data_Max_Entry As Short = 300
    Public dtHistory_Data_Check As Char
    ''' <summary>
    ''' The array has slots 0 to 301. Dummy_History_Data is a Structure, so reading an element into
    ''' dtHistory_Data_Read or dtHistory_Data_Edit makes a copy. Changes to the copy reach the array
    ''' only when it is assigned back.
    ''' </summary>
    Public dtHistory_Data(dtHistory_Data_Max_Entry + 1) As Dummy_History_Data
    Public dtHistory_Data_Read As Dummy_History_Data
    Public dtHistory_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' This record has no initializer, so every field starts at its default. Assigning it over a
    ''' row clears that row, as long as nothing has written to this record first.
    ''' </summary>
    Public dtHistory_Data_Init As Dummy_History_Data
    '
    Public dtHistory_Save_Entry As Short = 0
    Public dtHistory_Save_Sort_Entry As Short = 0
    Public dtHistory_Save_Proc_Entry As Short = 0
    Public dtHistory_Save_Use_Entry As Short = 0
    ''' <summary>
    ''' This array is sized from dtHistory_Data_Max_Entry, so it always has the same 302 slots as
    ''' dtHistory_Data. Changing that one value resizes both arrays.
    ''' </summary>
    Public dtHistory_Save(dtHistory_Data_Max_Entry + 1) As Dummy_History_Data
    '
    Public dtHistory_Aggregate_Master_Max_Entry As Integer = 1000
    Public dtHistory_Aggregate_Master_Mode As String
    Public dtHistory_Aggregate_Master_Path As String
    Public dtHistory_Aggregate_Master_File_Name As String
    Public dtHistory_Aggregate_Master_Temp_Path As String
    Public dtHistory_Aggregate_Master_Save_Path As String
    ''' <summary>
    ''' Entry, Use_Entry and File_Entry are separate counters over the same master table, each
    ''' starting at 0.
    ''' </summary>
    Public dtHistory_Aggregate_Master_Entry As Integer
    Public dtHistory_Aggregate_Master_Use_Entry As Integer
    Public dtHistory_Aggregate_Master_File_Entry As Integer
    ''' <summary>
    ''' The array has slots 0 to 1001, and this table uses Integer for its counters.
    ''' </summary>
    Public dtHistory_Aggregate_Master(dtHistory_Aggregate_Master_Max_Entry + 1) As Dummy_History_Aggregate_Data
    ''' <summary>
    ''' This is a single record of the same structure as each master row; it is a copy and not a
    ''' reference to any row.
    ''' </summary>
    Public dtHistory_Aggregate_Master_Data As Dummy_History_Aggregate_Data

    ''' <summary>
    ''' This maximum of 300 equals dtHistory_Data_Max_Entry but is a separate field.
    ''' </summary>
    Public dtHistory_Aggregate_Data_Max_Entry As Integer = 300
    Public dtHistory_Aggregate_Data_Entry As Integer
    Public dtHistory_Aggregate_Data_Proc_Entry As Integer
    Public dtHistory_Aggregate_Data_Save_Entry As Integer
    Public dtHistory_Aggregate_Data_Use_Entry As Integer
    Public dtHistory_Aggregate_Data_Save_Use_Entry As Integer
    ''' <summary>
    ''' The table has 302 slots, 0 to 301, the same count as dtHistory_Data. Its size comes from its
    ''' own field, so changing dtHistory_Data_Max_Entry does not resize this array.
    ''' </summary>
    Public dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Max_Entry + 1) As Dummy_History_Aggregate_Data
    '
    Public dtHistory_Aggregate_Data_Read As Dummy_History_Aggregate_Data
    Public dtHistory_Aggregate_Data_Edit As Dummy_History_Aggregate_Data
    Public dtHistory_Aggregate_Data_Save As Dummy_History_Aggregate_Data
    Public dtHistory_Aggregate_Data_Init As Dummy_History_Aggregate_Data

    ''' <summary>
    ''' The fields of this structure match the start and end of Dummy_History_Aggregate_Data in
    ''' name, type and order, but the two are distinct types. A value of one cannot be assigned to
    ''' the other, so a conversion copies fields one by one.
    ''' </summary>
    Public Structure Dummy_History_Data
        Dim Entry As Integer
        Dim Ext_Entry As Short
        Dim Access_Date As DateTime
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
    ''' The four counters are Long, up to 9,223,372,036,854,775,807, so their totals are not bounded
    ''' by the 32767 limit of the Short counters in this module.
    ''' </summary>
    Public Structure Dummy_History_Aggregate_Data
        Dim Entry As Integer
        Dim Ext_Entry As Short
        Dim Access_Date As DateTime
        ''' <summary>
        ''' Data_Entry and the Changed, Created, Deleted and Renamed counts sit between Access_Date
        ''' and Type. These five fields are the only ones that Dummy_History_Data does not have.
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
    '
    '   20240424
    '
    Public dtHistory_Form_Top As Short = 0
    Public dtHistory_Form_Width As Short = 180
    Public dtHistory_Form_Height As Short = 30
    ''' <summary>
    ''' Visible starts as the Char S and Open as the Char O.
    ''' </summary>
    Public dtHistory_Aggregate_Form_Visible As Char = "S"
    Public dtHistory_Aggregate_Form_Open As Char = "O"
    '
    '   20240604
    ''   Form_Menu
    Public dtHistory_Menu_Form_Top As Short
    Public dtHistory_Menu_Form_Left As Short
    Public dtHistory_Menu_Form_Height As Short
    Public dtHistory_Menu_Form_Width As Short
    Public dtHistory_Menu_Ksy_Mode As String = ""
    Public dtETC_Text_Count As Short
    Public dtETC_Text_Width As Short
    ''' <summary>
    ''' Proc_Mode starts as empty text, while Proc_Msg starts as Nothing.
    ''' </summary>
    Public dtMsgForm_Proc_Mode As String = ""
    Public dtMsgForm_Proc_Msg As String
    Public dtMsgForm_Proc_Msg_Control As Short
    '
    '   20240728
    Public dtShort_Mag_Mode As String
    Public dtShort_Mag_Top As Short
    Public dtShort_Msg_Left As Short
    Public dtShort_Msg_Width As Short
    Public dtShort_Msg_Call_Proc As String
    Public dtShort_Mag As String
    Public dtShort_Mag_Time As Integer
    Public dtShort_Mag_Wait_Timer As Integer
    Public dtShort_Msg_Loop As Short
    Public dtShort_Mag_Entry As Short = 0
    Public dtShort_Wait As Char = "I"
    ''' <summary>
    ''' The dtShort_Data table below is sized from this value plus one, giving 17 slots, 0 to 16.
    ''' </summary>
    Public dtShort_Msg_Max_Entry As Short = 15
    '
    Public Structure DUmmy_dtShort
        ''' <summary>
        ''' Each row of this structure repeats the shape of the single dtShort fields above: a
        ''' Status Char, a position, a width, a procedure name and the message text.
        ''' </summary>
        Dim Status As Char
        Dim Top As Short
        Dim Left As Short
        Dim Width As Short
        Dim Coll_Proc As String
        Dim Msg As String
    End Structure
    '
    Public dtShort_Data(dtShort_Msg_Max_Entry + 1) As DUmmy_dtShort
    '
    '   Left_Form
    Public dtLeft_Form_Req_Top As Short
    Public dtLeft_Form_Req_Left As Short
    Public dtLeft_Form_Req_Menu_Entry As Short
    Public dtLeft_Form_Call_Width As Short
    Public dtLeft_Form_Height As Short
    Public dtLeft_Form_Width As Short
    ''' <summary>
    ''' Proc_Mode starts as the Char N. Entry and Select are Short and start at 0, so they point at
    ''' the first slot of the menu arrays.
    ''' </summary>
    Public dtLeft_Form_Proc_Mode As Char = "N"
    Public dtLeft_Form_Entry As Short
    Public dtLeft_Form_Select As Short
    Public dtLeft_Form_Max_Entry As Short = 15
    ''' <summary>
    ''' Unlike the other tables, these two arrays add nothing to the size, so they have slots 0 to
    ''' 15, sixteen in all.
    ''' </summary>
    Public dtLeft_Form_Menu(dtLeft_Form_Max_Entry) As String
    Public dtLeft_Form_Image(dtLeft_Form_Max_Entry) As Short
    '
    '   Extension Form
    Public dtExtension_Form_Top As Short
    Public dtExtension_Form_Left As Short
    '
    ''      Extension_index(0 To 40)
    Public dtExtension_Index_Max_Entry As Short = 40
    Public dtExtension_Index_Entry As Short
    Public dtExtension_Index_Start_Entry As Short
    Public dtExtension_Index_Select_Entry As Short
    Public dtExtension_Index_Ended_Entry As Short
    Public dtExtension_Index_Use_Entry As Short
    ''' <summary>
    ''' The note above gives 0 To 40; adding one more gives slots 0 to 41.
    ''' </summary>
    Public dtExtension_Index(dtExtension_Index_Max_Entry + 1) As Dummy_dtExtension_Index
    Public dtExtension_Index_Edit As Dummy_dtExtension_Index
    '
    Public Structure Dummy_dtExtension_Index
        ''' <summary>
        ''' Start_Entry and Ended_Entry are a pair of Short positions, and both start at 0 in a new
        ''' row.
        ''' </summary>
        Dim Entry As Short
        Dim Kaku As String
        Dim Start_Entry As Short
        Dim Ended_Entry As Short
    End Structure
    '
    ''      Extension_Data
    Public dtExtension_Data_Max_Entry As Short = 600
    Public dtExtension_Data_Check As Char
    Public dtExtension_Data_Kaku As String
    Public dtExtension_Data_Path As String
    Public dtExtension_Data_File_Name As String
    Public dtExtension_Data_Program_Entry As Short
    Public dtExtension_Data_Entry As Short
    Public dtExtension_Sort_Entry As Short
    Public dtExtension_Check_Entry As Short
    Public dtExtension_Select_Entry As Short
    Public dtExtension_Proc_Entry As Short
    Public dtExtension_Data_Use_Entry As Short
    ''' <summary>
    ''' The array has slots 0 to 601.
    ''' </summary>
    Public dtExtension_Data(dtExtension_Data_Max_Entry + 1) As Dummy_dtExtension_Data
    ''' <summary>
    ''' Edit, Dmy00 and Dmy01 are three standalone copies of one row shape. Assigning any of them
    ''' copies every field, including the boxed Operand_Mode reference.
    ''' </summary>
    Public dtExtension_Data_Edit As Dummy_dtExtension_Data
    Public dtExtension_Data_Dmy00 As Dummy_dtExtension_Data
    Public dtExtension_Data_Dmy01 As Dummy_dtExtension_Data
    '
    Public Structure Dummy_dtExtension_Data
        Dim Entry As Short
        Dim Status As Char
        Dim Mode As Char
        ''' <summary>
        ''' With no As clause, this field is Object, not String. It holds a boxed copy of whatever
        ''' is stored, and operations on it are late-bound.
        ''' </summary>
        Dim Operand_Mode
        Dim Kaku As String
        Dim Program As String
        Dim Path As String
        Dim Operand As String
        ''' <summary>
        ''' Image_ID is a single Char, and Image_Entry is a Short number.
        ''' </summary>
        Dim Image_ID As Char
        Dim Image_Entry As Short
        Dim Comment As String
    End Structure
    '
    Public dtHelpForm_Mode As String
    Public piHelpForm_TopOpen As Short = 22
    Public piHelpForm_LeftOpen As Short = 1000
    Public piHelpForm_Height As Short = 780
    Public piHelpForm_Width As Short = 960
    '
    '   20240528  Contorol_Dbbag
    Public dtControl_Dbbag_Form As Char
    Public dtControl_Debag_Index_Entry As Short
    Public dtControl_Debag_Entry As Short
    Public dtControl_Debag_List As String
    '
    '   Icon_Folder
    Public dtFolder_Icon_Entry As Short = 0
    Public dtFolder_Icon_Last_Entry As Short = 8
    ''' <summary>
    ''' This array adds 2 to its size, one more than the other tables, so it has slots 0 to 10.
    ''' </summary>
    Public dtFolder_Icon(dtFolder_Icon_Last_Entry + 2) As Icon_Folder
    ''' <summary>
    ''' Each Image field starts as Nothing. An Image holds unmanaged resources, so whoever replaces
    ''' one is left with the old Image and its Dispose.
    ''' </summary>
    Public dtControl_Icon_Check As Image
    Public dtControl_Icon_Delete As Image
    Public dtControl_Icon_Hold As Image
    Public dtControl_Icon_Folder As Image
    '
    '
    '   Icon_ABC
    Public dtABC_Icon_Kaku As String
    Public dtABC_Icon_Kaku_ID As Char
    Public dtABC_Icon_Type As Char
    Public dtABC_Icon_Number As Short
    Public dtIcon_ABC_Entry As Short = 0
    Public dtIcon_ABC_Last_Entry As Short = 26
    ''' <summary>
    ''' Mid counts from 1 and String.Chars counts from 0, so Mid(dtIcon_ABC_Name_Char, 3, 1) and
    ''' dtIcon_ABC_Name_Char.Chars(2) both give C.
    ''' </summary>
    Public dtIcon_ABC_Name_Char As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    ''' <summary>
    ''' The array has 28 slots, 0 to 27, while the 26 characters of dtIcon_ABC_Name_Char sit at
    ''' positions 0 to 25.
    ''' </summary>
    Public dtIcon_ABC(dtIcon_ABC_Last_Entry + 1) As Icon_ABC
    '
    '   Extention List => Indexx
    Public dtExt_Index_Use_Entry As Short = 0
    Public dtExt_Index_Max_Entry As Short = 40
    Public dtExt_Index_Entry As Short
    Public dtExt_Index_Dump_Entry As Short
    Public dtExt_Index_Start_Entry As Short
    Public dtExt_Index_Select_Entry As Short
    Public dtExt_Index_Ended_Entry As Short
    Public dtExt_Index(dtExt_Index_Max_Entry + 1) As Dummy_dtExt_Index
    Public dtExt_Index_Edit As Dummy_dtExt_Index
    ''' <summary>
    ''' Dump is a standalone copy used beside Edit; both hold every field of a row by value.
    ''' </summary>
    Public dtExt_Index_Dump As Dummy_dtExt_Index
    '
    Public Structure Dummy_dtExt_Index
        Dim Entry As Short
        Dim Program As String
        Dim Start_Entry As Short
        Dim Ended_Entry As Short
    End Structure
    '
    '   Extention List => Program
    Public dtExt_Program_Check As Char = "N"
    Public dtExe_Program_Use_Entry As Short = 0
    ''' <summary>
    ''' The init count of 200 is half the maximum of 400 below. Add_Start_Entry starts at 1, not 0,
    ''' and Add_Mode starts as the Char A.
    ''' </summary>
    Public dtExe_Program_Init_Use_Entry As Short = 200
    Public dtExe_Program_Search_Start_Entry As Short = 0
    Public dtExe_Program_Search_Ended_Entry As Short = 0
    Public dtExe_Program_Add_Start_Entry As Short = 1
    Public dtExe_Program_Add_Mode As Char = "A"
    Public dtExe_Program_Select_Entry As Short = 0
    Public dtExe_Program_Index_Program As String
    Public dtExe_Program_Icon_Entry As Short
    Public dtExe_Program_Add_Path As String
    Public dtExe_Program_Add_Entry As Short
    Public dtExe_Program_Max_Entry As Short = 400
    ''' <summary>
    ''' The added image starts as Nothing, like the other Image fields in this module.
    ''' </summary>
    Public dtExe_Program_Add_Image As Image
    Public dtExe_Program_Add_Program As String
    Public dtExe_Program_Status As String
    Public dtExe_Program_Entry As Short
    Public dtExe_Program_Dump_Entry As Short
    Public dtExe_Program_Sort_Entry As Short
    ''' <summary>
    ''' The array has slots 0 to 401.
    ''' </summary>
    Public dtExe_Program(dtExe_Program_Max_Entry + 1) As Dummy_dtExe_Proc
    Public dtExe_Program_Dump As Dummy_dtExe_Proc
    '
    '   20240723
    Public dtExe_Program_Image_Entry As Short = 0
    Public dtExe_Program_Image_Use_Entry As Short = 0
    Public dtExe_Program_Image_Max_Entry As Short = 600
    '
    Public Structure Dummy_dtExe_Proc
        ''' <summary>
        ''' Status and Prog_Mode are single Chars; Entry and Image_Entry are Short.
        ''' </summary>
        Dim Entry As Short
        Dim Image_Entry As Short
        Dim Status As Char
        Dim Prog_Mode As Char
        Dim Program As String
        Dim Path As String
    End Structure
    '
    '   20240321
    Public dtFont_Dara_Max_Entry As Short = 30
    Public dtFont_Dara_Entry As Short
    ''' <summary>
    ''' The array has 32 slots, 0 to 31. The startup sub fills only rows 0 to 29, so rows 30 and 31
    ''' keep Width 0 and all font sizes at 0.
    ''' </summary>
    Public dtFont(dtFont_Dara_Max_Entry + 1) As Dmy_Index_Data
    '
    Public Structure Dmy_Index_Data
        ''' <summary>
        ''' All four fields are Short. The startup Sub fills Width in ascending order, so a width
        ''' such as 583 falls between row 10, at 580, and row 11, at 587.
        ''' </summary>
        Dim Width As Short
        Dim Font_090 As Short
        Dim Font_095 As Short
        Dim Font_100 As Short
    End Structure
    '
    '
    '   20240816  call MdiWindow
    Public dtOption_Form_Top As Integer = 0
    Public dtOption_Form_Left As Integer = 0
    Public dtOption_Form_Width As Integer = 0
    Public dtOption_Form_Height As Integer = 0
    Public dtOption_Form_Status As String = "INIT"
    '
    Public dtOption_Disply As Integer = 0
    Public dtOption_Image_Size As Integer = 0
    ' 20240930
    Public dtOption_Folder_01 As String = "Nothing"
    Public dtOption_Folder_02 As String = "Nothing"
    Public dtOption_Folder_03 As String = "Nothing"
    Public dtOption_Home_Dir As String = "Nothing"

    ' 20240830
    '
    Public dtOption_Select_00 As Integer = 0 ' CheckBox
    Public dtOption_Select_01 As Integer = 0 ' CheckBox
    Public dtOption_Select_02 As Integer = 0 ' CheckBox
    Public dtOption_Select_03 As Integer = 0 ' CheckBox
    Public dtOption_Select_04 As Integer = 0 ' CheckBox
    Public dtOption_Select_05 As Integer = 0 ' CheckBox
    Public dtOption_Select_06 As Integer = 0 ' CheckBox
    Public dtOption_Select_07 As Integer = 0 ' CheckBox
    Public dtOption_Select_08 As Integer = 0 ' CheckBox
    Public dtOption_Select_09 As Integer = 0 ' CheckBox
    Public dtOption_Select_10 As Integer = 0 ' CheckBox
    Public dtOption_Select_11 As Integer = 0 ' CheckBox
    ''' <summary>
    ''' Every field marked CheckBox starts at 0 except 31, 32, 33 and 41, which start at 1. The
    ''' fields marked NumericUpDown start at 5, 30, 5, 2, 10, 5, 25 and 15, for 12, 13, 20, 25, 39,
    ''' 61, 62 and 63.
    ''' </summary>
    Public dtOption_Select_12 As Integer = 5 ' NumericUpDown1
    Public dtOption_Select_13 As Integer = 30 ' NumericUpDown2
    Public dtOption_Select_14 As Integer = 0 ' CheckBox
    Public dtOption_Select_15 As Integer = 0 ' CheckBox
    Public dtOption_Select_16 As Integer = 0 ' CheckBox
    Public dtOption_Select_17 As Integer = 0 ' CheckBox
    Public dtOption_Select_18 As Integer = 0 ' CheckBox
    Public dtOption_Select_19 As Integer = 0 ' CheckBox
    Public dtOption_Select_20 As Integer = 5 ' NumericUpDown3
    Public dtOption_Select_21 As Integer = 0 ' CheckBox
    Public dtOption_Select_22 As Integer = 0 ' CheckBox
    Public dtOption_Select_23 As Integer = 0 ' CheckBox
    Public dtOption_Select_24 As Integer = 0 ' CheckBox
    Public dtOption_Select_25 As Integer = 2 ' NumericUpDown3
    Public dtOption_Select_26 As Integer = 0 ' CheckBox
    Public dtOption_Select_27 As Integer = 0 ' CheckBox
    Public dtOption_Select_28 As Integer = 0 ' CheckBox
    Public dtOption_Select_29 As Integer = 0 ' CheckBox
    Public dtOption_Select_30 As Integer = 0 ' CheckBox
    Public dtOption_Select_31 As Integer = 1 ' CheckBox
    Public dtOption_Select_32 As Integer = 1 ' CheckBox
    Public dtOption_Select_33 As Integer = 1 ' CheckBox
    Public dtOption_Select_34 As Integer = 0 ' CheckBox
    Public dtOption_Select_35 As Integer = 0 ' CheckBox
    Public dtOption_Select_36 As Integer = 0 ' CheckBox
    Public dtOption_Select_37 As Integer = 0 ' CheckBox
    Public dtOption_Select_38 As Integer = 0 ' CheckBox
    Public dtOption_Select_39 As Integer = 10 ' NumericUpDown3
    Public dtOption_Select_40 As Integer = 0 ' CheckBox
    Public dtOption_Select_41 As Integer = 1 ' CheckBox
    Public dtOption_Select_42 As Integer = 0 ' CheckBox
    Public dtOption_Select_43 As Integer = 0 ' CheckBox
    Public dtOption_Select_44 As Integer = 0 ' CheckBox
    Public dtOption_Select_45 As Integer = 0 ' CheckBox
    Public dtOption_Select_46 As Integer = 0 ' CheckBox
    Public dtOption_Select_47 As Integer = 0 ' CheckBox
    Public dtOption_Select_48 As Integer = 0 ' CheckBox
    Public dtOption_Select_49 As Integer = 0 ' CheckBox
    Public dtOption_Select_50 As Integer = 0 ' CheckBox
    Public dtOption_Select_51 As Integer = 0 ' CheckBox
    Public dtOption_Select_52 As Integer = 0 ' CheckBox
    Public dtOption_Select_53 As Integer = 0 ' CheckBox
    Public dtOption_Select_54 As Integer = 0 ' CheckBox
    Public dtOption_Select_55 As Integer = 0 ' CheckBox
    Public dtOption_Select_56 As Integer = 0 ' CheckBox
    Public dtOption_Select_57 As Integer = 0 ' CheckBox
    Public dtOption_Select_58 As Integer = 0 ' CheckBox
    Public dtOption_Select_59 As Integer = 0 ' CheckBox
    Public dtOption_Select_60 As Integer = 0 ' CheckBox
    Public dtOption_Select_61 As Integer = 5 ' NumericUpDown3
    Public dtOption_Select_62 As Integer = 25 ' NumericUpDown3
    Public dtOption_Select_63 As Integer = 15  ' NumericUpDown1
    Public dtOption_Select_64 As Integer = 0 ' CheckBox
    Public dtOption_Select_65 As Integer = 0 ' CheckBox
    Public dtOption_Select_66 As Integer = 0 ' CheckBox
    Public dtOption_Select_67 As Integer = 0 ' CheckBox
    Public dtOption_Select_68 As Integer = 0 ' CheckBox
    Public dtOption_Select_69 As Integer = 0 ' CheckBox
    Public dtOption_Select_70 As Integer = 0 ' CheckBox
    Public dtOption_Select_71 As Integer = 0 ' CheckBox
    Public dtOption_Select_72 As Integer = 0 ' CheckBox
    Public dtOption_Select_73 As Integer = 0 ' CheckBox
    Public dtOption_Select_74 As Integer = 0 ' CheckBox
    Public dtOption_Select_75 As Integer = 0 ' CheckBox
    Public dtOption_Select_76 As Integer = 0 ' CheckBox
    Public dtOption_Select_77 As Integer = 0 ' CheckBox
    Public dtOption_Select_78 As Integer = 0 ' CheckBox
    Public dtOption_Select_79 As Integer = 0 ' CheckBox
    Public dtOption_Select_80 As Integer = 0 ' CheckBox
    Public dtOption_Select_81 As Integer = 0 ' CheckBox
    Public dtOption_Select_82 As Integer = 0 ' CheckBox
    Public dtOption_Select_83 As Integer = 0 ' CheckBox
    Public dtOption_Select_84 As Integer = 0 ' CheckBox
    Public dtOption_Select_85 As Integer = 0 ' CheckBox
    Public dtOption_Select_86 As Integer = 0 ' CheckBox
    Public dtOption_Select_87 As Integer = 0 ' CheckBox
    Public dtOption_Select_88 As Integer = 0 ' CheckBox
    Public dtOption_Select_89 As Integer = 0 ' CheckBox
    Public dtOption_Select_90 As Integer = 0 ' CheckBox
    Public dtOption_Select_91 As Integer = 0 ' CheckBox
    Public dtOption_Select_92 As Integer = 0 ' CheckBox
    Public dtOption_Select_93 As Integer = 0 ' CheckBox
    Public dtOption_Select_94 As Integer = 0 ' CheckBox
    Public dtOption_Select_95 As Integer = 0 ' CheckBox
    Public dtOption_Select_96 As Integer = 0 ' CheckBox
    Public dtOption_Select_97 As Integer = 0 ' CheckBox
    Public dtOption_Select_98 As Integer = 0 ' CheckBox
    Public dtOption_Select_99 As Integer = 0 ' CheckBox
    Public dtOption_Select_100 As Integer = 0 ' CheckBox
    Public dtOption_Select_101 As Integer = 0 ' CheckBox
    Public dtOption_Select_102 As Integer = 0 ' CheckBox
    Public dtOption_Select_103 As Integer = 0 ' CheckBox
    Public dtOption_Select_104 As Integer = 0 ' CheckBox
    Public dtOption_Select_105 As Integer = 0 ' CheckBox
    Public dtOption_Select_106 As Integer = 0 ' CheckBox
    Public dtOption_Select_107 As Integer = 0 ' CheckBox
    Public dtOption_Select_108 As Integer = 0 ' CheckBox
    Public dtOption_Select_109 As Integer = 0 ' CheckBox
    Public dtOption_Select_110 As Integer = 0 ' CheckBox
    Public dtOption_Select_111 As Integer = 0 ' CheckBox
    Public dtOption_Select_112 As Integer = 0 ' CheckBox
    Public dtOption_Select_113 As Integer = 0 ' CheckBox
    Public dtOption_Select_114 As Integer = 0 ' CheckBox
    Public dtOption_Select_115 As Integer = 0 ' CheckBox
    Public dtOption_Select_116 As Integer = 0 ' CheckBox
    Public dtOption_Select_117 As Integer = 0 ' CheckBox
    Public dtOption_Select_118 As Integer = 0 ' CheckBox
    Public dtOption_Select_119 As Integer = 0 ' CheckBox
    '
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
        ''' Every counter here is Int64, the same type as Long, so these totals can go far past the
        ''' Integer limit of 2,147,483,647. Watcher_Data is the only text field.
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
    ''' These are two separate instances of the structure. Assigning one to the other copies all
    ''' eighteen fields at once: seventeen counters and one string.
    ''' </summary>
    Public dcProgram_Count_Sum As Dummy_Watcher_Data
    Public dcProgram_Count As Dummy_Watcher_Data
    '
    '   20240814  20240803
    Public dcCommand_Entry As Short = 0
    Public dcCommand_Mode As String = ""
    Public dcCommand_Error As String = "Non Error"
    Public dcCommand_Cmmand_001 As String = ""
    Public dcCommand_Cmmand_002 As String = ""
    Public dcCommand_Cmmand_003 As String = ""
    Public dcCommand_Cmmand_004 As String = ""
    Public dcCommand_Cmmand_005 As String = ""
    Public dcCommand_Cmmand_006 As String = ""
    Public dcCommand_Cmmand_Path As String = ""
    '
    '   20240827
    Public dtMode_Option_Select_10 As Integer = 0
    Public dtMode_Option_Select_11 As Integer = 0
    '
    '   20240930
    '
    Public Sub History_Module_Table_Sub_First_Initilaize()
        '
        Dim DtNow As DateTime = DateTime.Now
        Dim wkWeek As Integer
        '
        '   Color  Setup
        Call History_Module_Color.History_Module_Table_Color_First_Initilaize()
        Call History_View_Module_History.History_Aggregate_Module_Table_Initilaize()
        '
        '
        With dtFont(0)
            ' Each row adds 7 to Width, starting at 510, and Font_100 rises by exactly 1 per row.
            ' So row i has Width 510 + 7*i and Font_100 72 + i; row 10, for example, is 580 and
            ' 82. Font_090 and Font_095 also mostly rise by 1, but Font_090 jumps by 2 at rows 7,
            ' 15 and 23, and Font_095 jumps by 2 at rows 2 and 16.
            .Width = 510
            .Font_090 = 80
            .Font_095 = 75
            .Font_100 = 72
        End With

        With dtFont(1)
            .Width = 517
            .Font_090 = 81
            .Font_095 = 76
            .Font_100 = 73
        End With

        With dtFont(2)
            .Width = 524
            .Font_090 = 82
            .Font_095 = 78
            .Font_100 = 74
        End With

        With dtFont(3)
            .Width = 531
            .Font_090 = 83
            .Font_095 = 79
            .Font_100 = 75
        End With

        With dtFont(4)
            .Width = 538
            .Font_090 = 84
            .Font_095 = 80
            .Font_100 = 76
        End With

        With dtFont(5)
            .Width = 545
            .Font_090 = 85
            .Font_095 = 81
            .Font_100 = 77
        End With

        With dtFont(6)
            .Width = 552
            .Font_090 = 86
            .Font_095 = 82
            .Font_100 = 78
        End With

        With dtFont(7)
            .Width = 559
            .Font_090 = 88
            .Font_095 = 83
            .Font_100 = 79
        End With

        With dtFont(8)
            .Width = 566
            .Font_090 = 89
            .Font_095 = 84
            .Font_100 = 80
        End With

        With dtFont(9)
            .Width = 573
            .Font_090 = 90
            .Font_095 = 85
            .Font_100 = 81
        End With

        With dtFont(10)
            .Width = 580
            .Font_090 = 91
            .Font_095 = 86
            .Font_100 = 82
        End With

        With dtFont(11)
            .Width = 587
            .Font_090 = 92
            .Font_095 = 87
            .Font_100 = 83
        End With

        With dtFont(12)
            .Width = 594
            .Font_090 = 93
            .Font_095 = 88
            .Font_100 = 84
        End With

        With dtFont(13)
            .Width = 601
            .Font_090 = 94
            .Font_095 = 89
            .Font_100 = 85
        End With

        With dtFont(14)
            .Width = 608
            .Font_090 = 95
            .Font_095 = 90
            .Font_100 = 86
        End With

        With dtFont(15)
            .Width = 615
            .Font_090 = 97
            .Font_095 = 91
            .Font_100 = 87
        End With

        With dtFont(16)
            .Width = 622
            .Font_090 = 98
            .Font_095 = 93
            .Font_100 = 88
        End With

        With dtFont(17)
            .Width = 629
            .Font_090 = 99
            .Font_095 = 94
            .Font_100 = 89
        End With

        With dtFont(18)
            .Width = 636
            .Font_090 = 100
            .Font_095 = 95
            .Font_100 = 90
        End With

        With dtFont(19)
            .Width = 643
            .Font_090 = 101
            .Font_095 = 96
            .Font_100 = 91
        End With

        With dtFont(20)
            .Width = 650
            .Font_090 = 102
            .Font_095 = 97
            .Font_100 = 92
        End With

        With dtFont(21)
            .Width = 657
            .Font_090 = 103
            .Font_095 = 98
            .Font_100 = 93
        End With

        With dtFont(22)
            .Width = 664
            .Font_090 = 104
            .Font_095 = 99
            .Font_100 = 94
        End With

        With dtFont(23)
            .Width = 671
            .Font_090 = 106
            .Font_095 = 100
            .Font_100 = 95
        End With

        With dtFont(24)
            .Width = 678
            .Font_090 = 107
            .Font_095 = 101
            .Font_100 = 96
        End With

        With dtFont(25)
            .Width = 685
            .Font_090 = 108
            .Font_095 = 102
            .Font_100 = 97
        End With

        With dtFont(26)
            .Width = 692
            .Font_090 = 109
            .Font_095 = 103
            .Font_100 = 98
        End With

        With dtFont(27)
            .Width = 699
            .Font_090 = 110
            .Font_095 = 104
            .Font_100 = 99
        End With

        ' Row 28 is the last row with a real width: 706 = 510 + 7 × 28, and Font_100 is 100 = 72 +
        ' 28.
        With dtFont(28)
            .Width = 706
            .Font_090 = 111
            .Font_095 = 105
            .Font_100 = 100
        End With

        With dtFont(29)
            ' This row copies the font sizes of row 28 but sets Width to 9999. That keeps the
            ' Width column ascending and places this row above any real form width.
            .Width = 9999
            .Font_090 = 111
            .Font_095 = 105
            .Font_100 = 100
        End With
        '
        '   20240404
        '
        dcProgram_Time_Start = DateTime.Now
        Format(Now, "HHmmss")
        ' This gives eight digits with zero padding, taken from a second reading of Now, not from
        ' DtNow.
        dtOption_Proc_Date = Format(Now, "yyyyMMdd")
        ' Year, Month and Day are not zero-padded, so one-digit months and days give shorter text.
        ' The fixed-width form is dtOption_Proc_Date.
        dcProgram_YyyyMmDd = Year(DtNow) & "年" &
                              Month(DtNow) & "月" &
                              DateAndTime.Day(DtNow) & "日"
        '
        wkWeek = DtNow.DayOfWeek
        '
        Select Case wkWeek
            ' DayOfWeek runs from 0 for Sunday to 6 for Saturday, so these seven cases cover every
            ' value and exactly one weekday mark is always appended.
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
        ' SystemInformation.UserName gives the name of the user the process runs under. The domain
        ' is a separate property, UserDomainName, which is not read here.
        dcProgram_User_Name = System.Windows.Forms.SystemInformation.UserName
        ' GetHostName throws SocketException if the local host name cannot be resolved. It runs
        ' last, so the font table, the dates and the user name are already set if that happens.
        dcProgram_Host_Name = System.Net.Dns.GetHostName()
    End Sub
    '
    '   20240321
    Public Structure Icon_Folder
        ''' <summary>
        ''' VB type declarations are visible throughout the module, so the icon arrays declared
        ''' further up can use these two structures.
        ''' </summary>
        Dim Name As String
        Dim Image As Image
    End Structure

    Public Structure Icon_ABC
        ''' <summary>
        ''' Icon_ABC names its image by a single Char, which holds one letter of
        ''' dtIcon_ABC_Name_Char, while Icon_Folder uses a String name.
        ''' </summary>
        Dim Name As Char
        Dim Image As Image
    End Structure


End Module

' Keeps the program's settings in the current user's registry and moves them to and from variables
' declared outside this module and shared with the rest of the program. Initialization builds four
' subkey paths and reads the version section first. Only when the stored version, revision and
' both key numbers match the running program's values does it go on to load colors, options and
' the daily watcher counts, and then set the key status. Each reader opens one subkey, substitutes
' a default for any missing value and closes the key; each writer opens the same subkey for
' writing, creating it when absent, and writes under the names its reader looks up. Every reader
' also overwrites the shared mode string, so after a chain of calls that string reflects only the
' last reader that ran.
Option Explicit On
Option Strict On

''' <summary>
''' The module keeps no fields of its own; every value it reads or writes is a shared variable, so
''' what those variables hold depends on which of these procedures callers run and in what order.
''' </summary>
Module History_Module_Registry_Process

    ' レジストリ初期処理
    Sub History_Module_Registry_Initilaize()

        ' The clock is read once here, and the result is used only for the setup date when no
        ' version section exists yet.
        Dim DATE_WORK As DateTime = System.DateTime.Now

        ' The version path contains the program name but no version or revision, so one version
        ' section is shared by every build. With placeholder values key K and name N it becomes
        ' K\N\Version_Section, and this is the section that decides whether the versioned sections
        ' below are trusted.
        drProgram_Version_OpenSubKey = dcProgram_Reg_Key & "\" & dcProgram_Name & "\" & "Version_Section"    ' 基本
        ' The option, color and count paths put the version and revision straight after the name
        ' with no separator. With name N, version 1 and revision 2 this gives
        ' K\N_12\Option_Section, so settings saved by one version are not seen by another; version
        ' 1 with revision 12 and version 11 with revision 2 both give the same N_112.
        drProgram_Option_OpenSubKey = dcProgram_Reg_Key & "\" & dcProgram_Name & "_" & dcProgram_Version & dcProgram_Revision & "\" & "Option_Section"   ' オプション情報
        drProgram_Color_OpenSubKey = dcProgram_Reg_Key & "\" & dcProgram_Name & "_" & dcProgram_Version & dcProgram_Revision & "\" & "Color_Section"    ' カラー情報
        ' The watcher counts get their own section beside options and colors, so
        ' Registry_Count_Save can rewrite them without touching either of the other two.
        drProgram_Count_OpenSubKey = dcProgram_Reg_Key & "\" & dcProgram_Name & "_" & dcProgram_Version & dcProgram_Revision & "\" & "Count_Section"    ' Watcher カウント

        ' This must run after the paths above are built, because it opens the version path and
        ' sets the mode string tested on the next line.
        History_Module_Registry_Sub_Version_Input()

        ' The upper-case NOTHING is set only by Version_Input when the version section is absent;
        ' the other readers write the mixed-case Nothing, so this branch reacts only to a missing
        ' version section.
        If dcProgram_Reg_Mode = "NOTHING" Then
            dcProgram_key_Status = "SETUP"
            ' The setup date is formatted as eight-digit year, month and day text but is not
            ' stored here; it reaches the registry only when Version_Save runs later.
            dcProgram_Reg_Setup_Date = DATE_WORK.ToString("yyyyMMdd")
        Else
            ' All four pairs must be equal. Because Version_Input defaults the stored version and
            ' revision to the running program's own values, a version section that lacks those two
            ' entries still passes those two tests; the key version and number default to whatever
            ' the Reg fields already held.
            If dcProgram_Version = dcProgram_Reg_Version And
               dcProgram_Revision = dcProgram_Reg_Revision And
               dcProgram_key_Version = dcProgram_Reg_Key_Version And
               dcProgram_key_Number = dcProgram_Reg_Key_Number Then
                ' Colors load before options, so the choice in Color_Input that replaces the form
                ' color with a fixed color tests the option value held before Registry_Input runs.
                History_Module_Registry_Sub_Color_Input()
                History_Module_Registry_Sub_Registry_Input()
                ' Each of these three readers resets the mode string, so once they finish it holds
                ' either an empty string or Nothing from this last call, unless the license branch
                ' below overwrites it.
                History_Module_Registry_Sub_Watcher_Count_Input()
                ' All three flags must be exactly 1. Any other value, including the 0 that
                ' Registry_Input uses for a missing entry, leads to the license branch. If the
                ' option section is missing, the flags keep the values they held before, because
                ' Registry_Input assigns none of them.
                If dtOption_Select_00 = 1 And
                   dtOption_Select_18 = 1 And
                   dtOption_Select_19 = 1 Then
                    ' In this branch the mode string is left as the watcher count reader set it.
                    dcProgram_key_Status = "SETUP END"
                Else
                    ' Both the mode and the status become LICENSE, so callers can test either one.
                    dcProgram_Reg_Mode = "LICENSE"
                    dcProgram_key_Status = "LICENSE"
                End If
            Else
                ' On a version or key mismatch no colors, options or counts are read, and those
                ' shared variables keep their earlier values. The mode VERSION tells this case
                ' apart from a first run, even though both cases set the status to SETUP.
                dcProgram_key_Status = "SETUP"
                dcProgram_Reg_Mode = "VERSION"
            End If
        End If

    End Sub

    ' レジストリ入力処理
    Sub History_Module_Registry_Sub_Version_Input()

        Dim drSubKey As Microsoft.Win32.RegistryKey
        ' The key is opened under the current user's hive, so each Windows user has separate
        ' settings. OpenSubKey returns Nothing rather than throwing when the key does not exist,
        ' and the test below depends on that.
        drSubKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Version_OpenSubKey, True)

        ' The mode is cleared before the test so a NOTHING left by an earlier call does not
        ' survive once the section exists.
        dcProgram_Reg_Mode = ""
        If drSubKey Is Nothing Then
            dcProgram_Reg_Mode = "NOTHING"
        Else
            ' For the key version and number, the default passed to GetValue is the variable's own
            ' current value, so a missing entry leaves it unchanged. CShort accepts either a
            ' stored number or numeric text and throws if the text is not a number within Short
            ' range.
            dcProgram_Reg_Key_Version = CShort(drSubKey.GetValue("dcProgram_Reg_Key_Version", dcProgram_Reg_Key_Version))
            dcProgram_Reg_Key_Number = CShort(drSubKey.GetValue("dcProgram_Reg_Key_Number", dcProgram_Reg_Key_Number))
            ' Version and revision default to the running program's values rather than to the
            ' stored fields, which makes a missing entry compare as equal in Initialize.
            dcProgram_Reg_Version = CStr(drSubKey.GetValue("dcProgram_Reg_Version", dcProgram_Version))
            dcProgram_Reg_Revision = CStr(drSubKey.GetValue("dcProgram_Reg_Revision", dcProgram_Revision))
            ' CChar keeps the first character of the stored text; the master key and setup date
            ' below again default to their current values.
            dcProgram_Reg_Master = CChar(drSubKey.GetValue("dcProgram_Reg_Master", dcProgram_Reg_Master))
            dcProgram_Reg_Master_Key = CStr(drSubKey.GetValue("dcProgram_Reg_Master_Key", dcProgram_Reg_Master_Key))
            dcProgram_Reg_Setup_Date = CStr(drSubKey.GetValue("dcProgram_Reg_Setup_Date", dcProgram_Reg_Setup_Date))
            ' The key is closed only in this branch, because no handle was obtained when the
            ' section was missing.
            drSubKey.Close()
        End If

    End Sub

    ' レジストリ作成処理
    Sub History_Module_Registry_Sub_Version_Save()

        Dim drSubKey As Microsoft.Win32.RegistryKey
        ' The key is opened for writing and created when missing; CreateSubKey also creates any
        ' missing parent keys on the path, so the first save works on an empty registry.
        drSubKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Version_OpenSubKey, True)
        If drSubKey Is Nothing Then
            drSubKey = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Version_OpenSubKey)
        End If
        ' The program name is written here, but Version_Input never reads it back.
        drSubKey.SetValue("dcProgram_Name", CStr(dcProgram_Name))
        ' The key version and number stored here come from the Reg fields, while Initialize
        ' compares them with the separate dcProgram_key fields. The next start therefore takes the
        ' matching branch only if those pairs were equal when this save ran.
        drSubKey.SetValue("dcProgram_Reg_Key_Version", dcProgram_Reg_Key_Version)
        drSubKey.SetValue("dcProgram_Reg_Key_Number", dcProgram_Reg_Key_Number)
        ' The running program's version and revision are written under the Reg names, so after a
        ' save the next Initialize finds them equal to its own values.
        drSubKey.SetValue("dcProgram_Reg_Version", dcProgram_Version)
        drSubKey.SetValue("dcProgram_Reg_Revision", dcProgram_Revision)
        drSubKey.SetValue("dcProgram_Reg_Master", CChar(dcProgram_Reg_Master))
        drSubKey.SetValue("dcProgram_Reg_Master_Key", CStr(dcProgram_Reg_Master_Key))
        ' The setup date is either the one formatted by Initialize on a first run or the stored
        ' value Version_Input read back, so saving again does not move an existing date.
        drSubKey.SetValue("dcProgram_Reg_Setup_Date", CStr(dcProgram_Reg_Setup_Date))
        ' The handle is closed after the last SetValue so the written values are released to the
        ' registry.
        drSubKey.Close()

    End Sub

    ' レジストリ登録項目読込処理
    Sub History_Module_Registry_Sub_Registry_Input()

        Dim drSubKey As Microsoft.Win32.RegistryKey
        drSubKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Version_OpenSubKey, True)
        If drSubKey IsNot Nothing Then drSubKey.Close()

        ' The option section is opened read-only under the versioned path, so options saved by a
        ' different version or revision are never loaded here.
        drSubKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Option_OpenSubKey, False)

        ' A missing option section sets the mixed-case Nothing, which Initialize does not test, so
        ' the flags simply keep their previous values.
        dcProgram_Reg_Mode = ""
        If drSubKey Is Nothing Then ' レコードなし
            dcProgram_Reg_Mode = "Nothing"
        Else
            ' The default is the literal text Nothing, not a null reference, so code that later
            ' checks this directory must compare against that string.
            dtOption_Home_Dir = CStr(drSubKey.GetValue("dtOption_Home_Dir", "Nothing"))

            ' Each selection is read with CInt and defaults to 0 when absent, with four
            ' exceptions: 09 defaults to 10, 20 to 5, 38 to 60 and 39 to 10. Registry_Save writes
            ' all of them back with CInt, so they are stored as DWORD values.
            dtOption_Select_00 = CInt(drSubKey.GetValue("dtOption_Select_00", 0))
            dtOption_Select_01 = CInt(drSubKey.GetValue("dtOption_Select_01", 0))
            dtOption_Select_02 = CInt(drSubKey.GetValue("dtOption_Select_02", 0))
            dtOption_Select_03 = CInt(drSubKey.GetValue("dtOption_Select_03", 0))
            dtOption_Select_04 = CInt(drSubKey.GetValue("dtOption_Select_04", 0))
            dtOption_Select_05 = CInt(drSubKey.GetValue("dtOption_Select_05", 0))
            dtOption_Select_06 = CInt(drSubKey.GetValue("dtOption_Select_06", 0))
            dtOption_Select_07 = CInt(drSubKey.GetValue("dtOption_Select_07", 0))
            dtOption_Select_08 = CInt(drSubKey.GetValue("dtOption_Select_08", 0))
            dtOption_Select_09 = CInt(drSubKey.GetValue("dtOption_Select_09", 10))  ' 行数
            dtOption_Select_10 = CInt(drSubKey.GetValue("dtOption_Select_10", 0))
            dtOption_Select_11 = CInt(drSubKey.GetValue("dtOption_Select_11", 0))
            dtOption_Select_12 = CInt(drSubKey.GetValue("dtOption_Select_12", 0))
            dtOption_Select_13 = CInt(drSubKey.GetValue("dtOption_Select_13", 0))
            dtOption_Select_14 = CInt(drSubKey.GetValue("dtOption_Select_14", 0))
            dtOption_Select_15 = CInt(drSubKey.GetValue("dtOption_Select_15", 0))
            dtOption_Select_16 = CInt(drSubKey.GetValue("dtOption_Select_16", 0))
            dtOption_Select_17 = CInt(drSubKey.GetValue("dtOption_Select_17", 0))
            dtOption_Select_18 = CInt(drSubKey.GetValue("dtOption_Select_18", 0))
            dtOption_Select_19 = CInt(drSubKey.GetValue("dtOption_Select_19", 0))
            dtOption_Select_20 = CInt(drSubKey.GetValue("dtOption_Select_20", 5))  ' Watcher数
            dtOption_Select_21 = CInt(drSubKey.GetValue("dtOption_Select_21", 0))
            dtOption_Select_22 = CInt(drSubKey.GetValue("dtOption_Select_22", 0))
            dtOption_Select_23 = CInt(drSubKey.GetValue("dtOption_Select_23", 0))
            dtOption_Select_24 = CInt(drSubKey.GetValue("dtOption_Select_24", 0))
            dtOption_Select_25 = CInt(drSubKey.GetValue("dtOption_Select_25", 0))
            dtOption_Select_26 = CInt(drSubKey.GetValue("dtOption_Select_26", 0))
            dtOption_Select_27 = CInt(drSubKey.GetValue("dtOption_Select_27", 0))
            dtOption_Select_28 = CInt(drSubKey.GetValue("dtOption_Select_28", 0))
            dtOption_Select_29 = CInt(drSubKey.GetValue("dtOption_Select_29", 0))
            dtOption_Select_30 = CInt(drSubKey.GetValue("dtOption_Select_30", 0))
            dtOption_Select_31 = CInt(drSubKey.GetValue("dtOption_Select_31", 0))
            dtOption_Select_32 = CInt(drSubKey.GetValue("dtOption_Select_32", 0))
            dtOption_Select_33 = CInt(drSubKey.GetValue("dtOption_Select_33", 0))
            dtOption_Select_34 = CInt(drSubKey.GetValue("dtOption_Select_34", 0))
            dtOption_Select_35 = CInt(drSubKey.GetValue("dtOption_Select_35", 0))
            dtOption_Select_36 = CInt(drSubKey.GetValue("dtOption_Select_36", 0))
            dtOption_Select_37 = CInt(drSubKey.GetValue("dtOption_Select_37", 0))
            ' The default of 60 applies only when this entry is absent; the save side labels this
            ' selection Delete.
            dtOption_Select_38 = CInt(drSubKey.GetValue("dtOption_Select_38", 60))
            ' The default of 10 applies only when this entry is absent; the save side labels this
            ' selection Data.
            dtOption_Select_39 = CInt(drSubKey.GetValue("dtOption_Select_39", 10))
            dtOption_Select_40 = CInt(drSubKey.GetValue("dtOption_Select_40", 0))
            dtOption_Select_41 = CInt(drSubKey.GetValue("dtOption_Select_41", 0))
            dtOption_Select_42 = CInt(drSubKey.GetValue("dtOption_Select_42", 0))
            dtOption_Select_43 = CInt(drSubKey.GetValue("dtOption_Select_43", 0))
            dtOption_Select_44 = CInt(drSubKey.GetValue("dtOption_Select_44", 0))
            dtOption_Select_45 = CInt(drSubKey.GetValue("dtOption_Select_45", 0))
            dtOption_Select_46 = CInt(drSubKey.GetValue("dtOption_Select_46", 0))
            dtOption_Select_47 = CInt(drSubKey.GetValue("dtOption_Select_47", 0))
            dtOption_Select_48 = CInt(drSubKey.GetValue("dtOption_Select_48", 0))
            dtOption_Select_49 = CInt(drSubKey.GetValue("dtOption_Select_49", 0))
            dtOption_Select_50 = CInt(drSubKey.GetValue("dtOption_Select_50", 0))
            dtOption_Select_51 = CInt(drSubKey.GetValue("dtOption_Select_51", 0))
            dtOption_Select_52 = CInt(drSubKey.GetValue("dtOption_Select_52", 0))
            dtOption_Select_53 = CInt(drSubKey.GetValue("dtOption_Select_53", 0))
            dtOption_Select_54 = CInt(drSubKey.GetValue("dtOption_Select_54", 0))
            dtOption_Select_55 = CInt(drSubKey.GetValue("dtOption_Select_55", 0))
            dtOption_Select_56 = CInt(drSubKey.GetValue("dtOption_Select_56", 0))
            dtOption_Select_57 = CInt(drSubKey.GetValue("dtOption_Select_57", 0))
            dtOption_Select_58 = CInt(drSubKey.GetValue("dtOption_Select_58", 0))
            dtOption_Select_59 = CInt(drSubKey.GetValue("dtOption_Select_59", 0))
            dtOption_Select_60 = CInt(drSubKey.GetValue("dtOption_Select_60", 0))
            dtOption_Select_61 = CInt(drSubKey.GetValue("dtOption_Select_61", 0))
            dtOption_Select_62 = CInt(drSubKey.GetValue("dtOption_Select_62", 0))
            dtOption_Select_63 = CInt(drSubKey.GetValue("dtOption_Select_63", 0))
            dtOption_Select_64 = CInt(drSubKey.GetValue("dtOption_Select_64", 0))
            dtOption_Select_65 = CInt(drSubKey.GetValue("dtOption_Select_65", 0))
            dtOption_Select_66 = CInt(drSubKey.GetValue("dtOption_Select_66", 0))
            dtOption_Select_67 = CInt(drSubKey.GetValue("dtOption_Select_67", 0))
            dtOption_Select_68 = CInt(drSubKey.GetValue("dtOption_Select_68", 0))
            dtOption_Select_69 = CInt(drSubKey.GetValue("dtOption_Select_69", 0))
            dtOption_Select_70 = CInt(drSubKey.GetValue("dtOption_Select_70", 0))
            dtOption_Select_71 = CInt(drSubKey.GetValue("dtOption_Select_71", 0))
            dtOption_Select_72 = CInt(drSubKey.GetValue("dtOption_Select_72", 0))
            dtOption_Select_73 = CInt(drSubKey.GetValue("dtOption_Select_73", 0))
            dtOption_Select_74 = CInt(drSubKey.GetValue("dtOption_Select_74", 0))
            dtOption_Select_75 = CInt(drSubKey.GetValue("dtOption_Select_75", 0))
            dtOption_Select_76 = CInt(drSubKey.GetValue("dtOption_Select_76", 0))
            dtOption_Select_77 = CInt(drSubKey.GetValue("dtOption_Select_77", 0))
            dtOption_Select_78 = CInt(drSubKey.GetValue("dtOption_Select_78", 0))
            dtOption_Select_79 = CInt(drSubKey.GetValue("dtOption_Select_79", 0))
            dtOption_Select_80 = CInt(drSubKey.GetValue("dtOption_Select_80", 0))
            dtOption_Select_81 = CInt(drSubKey.GetValue("dtOption_Select_81", 0))
            dtOption_Select_82 = CInt(drSubKey.GetValue("dtOption_Select_82", 0))
            dtOption_Select_83 = CInt(drSubKey.GetValue("dtOption_Select_83", 0))
            dtOption_Select_84 = CInt(drSubKey.GetValue("dtOption_Select_84", 0))
            dtOption_Select_85 = CInt(drSubKey.GetValue("dtOption_Select_85", 0))
            dtOption_Select_86 = CInt(drSubKey.GetValue("dtOption_Select_86", 0))
            dtOption_Select_87 = CInt(drSubKey.GetValue("dtOption_Select_87", 0))
            dtOption_Select_88 = CInt(drSubKey.GetValue("dtOption_Select_88", 0))
            dtOption_Select_89 = CInt(drSubKey.GetValue("dtOption_Select_89", 0))
            dtOption_Select_90 = CInt(drSubKey.GetValue("dtOption_Select_90", 0))
            dtOption_Select_91 = CInt(drSubKey.GetValue("dtOption_Select_91", 0))
            dtOption_Select_92 = CInt(drSubKey.GetValue("dtOption_Select_92", 0))
            dtOption_Select_93 = CInt(drSubKey.GetValue("dtOption_Select_93", 0))
            dtOption_Select_94 = CInt(drSubKey.GetValue("dtOption_Select_94", 0))
            dtOption_Select_95 = CInt(drSubKey.GetValue("dtOption_Select_95", 0))
            dtOption_Select_96 = CInt(drSubKey.GetValue("dtOption_Select_96", 0))
            dtOption_Select_97 = CInt(drSubKey.GetValue("dtOption_Select_97", 0))
            dtOption_Select_98 = CInt(drSubKey.GetValue("dtOption_Select_98", 0))
            dtOption_Select_99 = CInt(drSubKey.GetValue("dtOption_Select_99", 0))

            ' Registry_Save writes back Proc_Date, Proc_Time, Proc_Count and File_Date; the Merge,
            ' Aggregate, Sum_Master and Old_Master values read below are written by Count_Registry_Save.
            dtOption_Proc_Date = CStr(drSubKey.GetValue("dtOption_Proc_Date", ""))
            ' Processing date and time default to empty text and the count to 0, so a section
            ' written before these entries existed still loads without error.
            dtOption_Proc_Time = CStr(drSubKey.GetValue("dtOption_Proc_Time", ""))
            dtOption_Proc_Count = CInt(drSubKey.GetValue("dtOption_Proc_Count", 0))

            dtOption_File_Date = CStr(drSubKey.GetValue("dtOption_File_Date", ""))
            ' The merge values share the option section with the selections but are written only
            ' by Count_Registry_Save.
            dtOption_Merge_Date = CStr(drSubKey.GetValue("dtOption_Merge_Date", ""))
            dtOption_Merge_Proc_Count = CInt(drSubKey.GetValue("dtOption_Merge_Proc_Count", 0))

            dtOption_Aggregate_Date = CStr(drSubKey.GetValue("dtOption_Aggregate_Date", ""))
            dtOption_Aggregate_File_No = CInt(drSubKey.GetValue("dtOption_Aggregate_File_No", 0))

            ' An absent master path becomes empty text, and the date and file numbers beneath it
            ' become 0.
            dtOption_Sum_Master_Path = CStr(drSubKey.GetValue("dtOption_Sum_Master_Path", ""))
            dtOption_Sum_Master_Date = CStr(drSubKey.GetValue("dtOption_Sum_Master_Date", ""))
            dtOption_Sum_Master_Date_No = CInt(drSubKey.GetValue("dtOption_Sum_Master_Date_No", 0))
            dtOption_Sum_Master_File_No = CInt(drSubKey.GetValue("dtOption_Sum_Master_File_No", 0))
            dtOption_Sum_Master_Use_Entry = CInt(drSubKey.GetValue("dtOption_Sum_Master_Use_Entry", 0))

            dtOption_Old_Master_Date = CStr(drSubKey.GetValue("dtOption_Old_Master_Date", ""))
            dtOption_Old_Master_File_No = CInt(drSubKey.GetValue("dtOption_Old_Master_File_No", 0))
            ' The option key is closed only when it was opened; the missing-section branch has no
            ' handle.
            drSubKey.Close()
        End If

    End Sub

    ' レジストリカラー読込処理
    Sub History_Module_Registry_Sub_Color_Input()

        Dim drSubKey As Microsoft.Win32.RegistryKey

        ' Colors are read from the versioned color path, read-only, and this key is separate from
        ' the option section.
        drSubKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Color_OpenSubKey, False)

        ' This reader sets the same shared mode string, so its result is overwritten by the next
        ' reader Initialize calls.
        dcProgram_Reg_Mode = ""
        If drSubKey Is Nothing Then ' レコードなし
            dcProgram_Reg_Mode = "Nothing"
        Else
            ' Each screen element has six entries: a number, a name, and R, G, B and A components.
            ' Each default number equals the number that starts its default name, and each
            ' component comes from the same System.Drawing color. For example, a missing form
            ' color gives 40, 40 DimGray, R=G=B=105 and A=255.
            dtOption_Color_Form_Color_No = CShort(drSubKey.GetValue(("dtOption_Color_Form_Color_No"), 40))
            dtOption_Color_Form_Color_Name = CStr(drSubKey.GetValue(("dtOption_Color_Form_Color_Name"), "40 DimGray"))
            dtOption_Color_Form_Color_R = CShort(drSubKey.GetValue(("dtOption_Color_Form_Color_R"), System.Drawing.Color.DimGray.R))
            dtOption_Color_Form_Color_G = CShort(drSubKey.GetValue(("dtOption_Color_Form_Color_G"), System.Drawing.Color.DimGray.G))
            dtOption_Color_Form_Color_B = CShort(drSubKey.GetValue(("dtOption_Color_Form_Color_B"), System.Drawing.Color.DimGray.B))
            dtOption_Color_Form_Color_A = CShort(drSubKey.GetValue(("dtOption_Color_Form_Color_A"), System.Drawing.Color.DimGray.A))

            ' The form font defaults to White, so a missing entry gives R=G=B=255 and A=255, which
            ' is light text on the dark form default.
            dtOption_Color_Form_Font_No = CShort(drSubKey.GetValue(("dtOption_Color_Form_Font_No"), 130))
            dtOption_Color_Form_Font_Name = CStr(drSubKey.GetValue(("dtOption_Color_Form_Font_Name"), "130 White"))
            dtOption_Color_Form_Font_R = CShort(drSubKey.GetValue(("dtOption_Color_Form_Font_R"), System.Drawing.Color.White.R))
            dtOption_Color_Form_Font_G = CShort(drSubKey.GetValue(("dtOption_Color_Form_Font_G"), System.Drawing.Color.White.G))
            dtOption_Color_Form_Font_B = CShort(drSubKey.GetValue(("dtOption_Color_Form_Font_B"), System.Drawing.Color.White.B))
            dtOption_Color_Form_Font_A = CShort(drSubKey.GetValue(("dtOption_Color_Form_Font_A"), System.Drawing.Color.White.A))

            ' The menu button defaults to Gray, which is R=G=B=128 with full alpha, and its font
            ' again to White.
            dtOption_Color_Menu_Button_No = CShort(drSubKey.GetValue(("dtOption_Color_Menu_Button_No"), 43))
            dtOption_Color_Menu_Button_Name = CStr(drSubKey.GetValue(("dtOption_Color_Menu_Button_Name"), "43 Gray"))
            dtOption_Color_Menu_Button_R = CShort(drSubKey.GetValue(("dtOption_Color_Menu_Button_R"), System.Drawing.Color.Gray.R))
            dtOption_Color_Menu_Button_G = CShort(drSubKey.GetValue(("dtOption_Color_Menu_Button_G"), System.Drawing.Color.Gray.G))
            dtOption_Color_Menu_Button_B = CShort(drSubKey.GetValue(("dtOption_Color_Menu_Button_B"), System.Drawing.Color.Gray.B))
            dtOption_Color_Menu_Button_A = CShort(drSubKey.GetValue(("dtOption_Color_Menu_Button_A"), System.Drawing.Color.Gray.A))

            dtOption_Color_Menu_Button_Font_No = CShort(drSubKey.GetValue(("dtOption_Color_Menu_Button_Font_No"), 130))
            dtOption_Color_Menu_Button_Font_Name = CStr(drSubKey.GetValue(("dtOption_Color_Menu_Button_Font_Name"), "130 White"))
            dtOption_Color_Menu_Button_Font_R = CShort(drSubKey.GetValue(("dtOption_Color_Menu_Button_Font_R"), System.Drawing.Color.White.R))
            dtOption_Color_Menu_Button_Font_G = CShort(drSubKey.GetValue(("dtOption_Color_Menu_Button_Font_G"), System.Drawing.Color.White.G))
            dtOption_Color_Menu_Button_Font_B = CShort(drSubKey.GetValue(("dtOption_Color_Menu_Button_Font_B"), System.Drawing.Color.White.B))
            dtOption_Color_Menu_Button_Font_A = CShort(drSubKey.GetValue(("dtOption_Color_Menu_Button_Font_A"), System.Drawing.Color.White.A))

            ' The Shcat button pair defaults to Maroon (R=128, G=0, B=0) with MistyRose text, and
            ' uses the same six-entry pattern as the elements above.
            dtOption_Color_Shcat_Button_No = CShort(drSubKey.GetValue(("dtOption_Color_Shcat_Button_No"), 73))
            dtOption_Color_Shcat_Button_Name = CStr(drSubKey.GetValue(("dtOption_Color_Shcat_Button_Name"), "73 Maroon"))
            dtOption_Color_Shcat_Button_R = CShort(drSubKey.GetValue(("dtOption_Color_Shcat_Button_R"), System.Drawing.Color.Maroon.R))
            dtOption_Color_Shcat_Button_G = CShort(drSubKey.GetValue(("dtOption_Color_Shcat_Button_G"), System.Drawing.Color.Maroon.G))
            dtOption_Color_Shcat_Button_B = CShort(drSubKey.GetValue(("dtOption_Color_Shcat_Button_B"), System.Drawing.Color.Maroon.B))
            dtOption_Color_Shcat_Button_A = CShort(drSubKey.GetValue(("dtOption_Color_Shcat_Button_A"), System.Drawing.Color.Maroon.A))

            dtOption_Color_Shcat_Button_Font_No = CShort(drSubKey.GetValue(("dtOption_Color_Shcat_Button_Font_No"), 85))
            dtOption_Color_Shcat_Button_Font_Name = CStr(drSubKey.GetValue(("dtOption_Color_Shcat_Button_Font_Name"), "85 MistyRose"))
            dtOption_Color_Shcat_Button_Font_R = CShort(drSubKey.GetValue(("dtOption_Color_Shcat_Button_Font_R"), System.Drawing.Color.MistyRose.R))
            dtOption_Color_Shcat_Button_Font_G = CShort(drSubKey.GetValue(("dtOption_Color_Shcat_Button_Font_G"), System.Drawing.Color.MistyRose.G))
            dtOption_Color_Shcat_Button_Font_B = CShort(drSubKey.GetValue(("dtOption_Color_Shcat_Button_Font_B"), System.Drawing.Color.MistyRose.B))
            dtOption_Color_Shcat_Button_Font_A = CShort(drSubKey.GetValue(("dtOption_Color_Shcat_Button_Font_A"), System.Drawing.Color.MistyRose.A))

            ' The index colors come in back and font pairs for folder, file, delete, hold and
            ' select; each is read the same way and may be stored independently.
            dtOption_Color_Index_Folder_Back_No = CShort(drSubKey.GetValue(("dtOption_Color_Index_Folder_Back_No"), 68))
            dtOption_Color_Index_Folder_Back_Name = CStr(drSubKey.GetValue(("dtOption_Color_Index_Folder_Back_Name"), "68 LightYellow"))
            dtOption_Color_Index_Folder_Back_R = CShort(drSubKey.GetValue(("dtOption_Color_Index_Folder_Back_R"), System.Drawing.Color.LightYellow.R))
            dtOption_Color_Index_Folder_Back_G = CShort(drSubKey.GetValue(("dtOption_Color_Index_Folder_Back_G"), System.Drawing.Color.LightYellow.G))
            dtOption_Color_Index_Folder_Back_B = CShort(drSubKey.GetValue(("dtOption_Color_Index_Folder_Back_B"), System.Drawing.Color.LightYellow.B))
            dtOption_Color_Index_Folder_Back_A = CShort(drSubKey.GetValue(("dtOption_Color_Index_Folder_Back_A"), System.Drawing.Color.LightYellow.A))

            dtOption_Color_Index_Folder_Font_No = CShort(drSubKey.GetValue(("dtOption_Color_Index_Folder_Font_No"), 9))
            dtOption_Color_Index_Folder_Font_Name = CStr(drSubKey.GetValue(("dtOption_Color_Index_Folder_Font_Name"), "9 Blue"))
            dtOption_Color_Index_Folder_Font_R = CShort(drSubKey.GetValue(("dtOption_Color_Index_Folder_Font_R"), System.Drawing.Color.Blue.R))
            dtOption_Color_Index_Folder_Font_G = CShort(drSubKey.GetValue(("dtOption_Color_Index_Folder_Font_G"), System.Drawing.Color.Blue.G))
            dtOption_Color_Index_Folder_Font_B = CShort(drSubKey.GetValue(("dtOption_Color_Index_Folder_Font_B"), System.Drawing.Color.Blue.B))
            dtOption_Color_Index_Folder_Font_A = CShort(drSubKey.GetValue(("dtOption_Color_Index_Folder_Font_A"), System.Drawing.Color.Blue.A))

            dtOption_Color_Index_File_Back_No = CShort(drSubKey.GetValue(("dtOption_Color_Index_File_Back_No"), 85))
            dtOption_Color_Index_File_Back_Name = CStr(drSubKey.GetValue(("dtOption_Color_Index_File_Back_Name"), "85 MistyRose"))
            dtOption_Color_Index_File_Back_R = CShort(drSubKey.GetValue(("dtOption_Color_Index_File_Back_R"), System.Drawing.Color.MistyRose.R))
            dtOption_Color_Index_File_Back_G = CShort(drSubKey.GetValue(("dtOption_Color_Index_File_Back_G"), System.Drawing.Color.MistyRose.G))
            dtOption_Color_Index_File_Back_B = CShort(drSubKey.GetValue(("dtOption_Color_Index_File_Back_B"), System.Drawing.Color.MistyRose.B))
            dtOption_Color_Index_File_Back_A = CShort(drSubKey.GetValue(("dtOption_Color_Index_File_Back_A"), System.Drawing.Color.MistyRose.A))

            dtOption_Color_Index_File_Font_No = CShort(drSubKey.GetValue(("dtOption_Color_Index_File_Font_No"), 9))
            dtOption_Color_Index_File_Font_Name = CStr(drSubKey.GetValue(("dtOption_Color_Index_File_Font_Name"), "9 Blue"))
            dtOption_Color_Index_File_Font_R = CShort(drSubKey.GetValue(("dtOption_Color_Index_File_Font_R"), System.Drawing.Color.Blue.R))
            dtOption_Color_Index_File_Font_G = CShort(drSubKey.GetValue(("dtOption_Color_Index_File_Font_G"), System.Drawing.Color.Blue.G))
            dtOption_Color_Index_File_Font_B = CShort(drSubKey.GetValue(("dtOption_Color_Index_File_Font_B"), System.Drawing.Color.Blue.B))
            dtOption_Color_Index_File_Font_A = CShort(drSubKey.GetValue(("dtOption_Color_Index_File_Font_A"), System.Drawing.Color.Blue.A))

            ' The delete row defaults to a BurlyWood background with Snow text, unlike the other
            ' index rows, whose font defaults are Blue or MistyRose.
            dtOption_Color_Index_Delete_Back_No = CShort(drSubKey.GetValue(("dtOption_Color_Index_Delete_Back_No"), 12))
            dtOption_Color_Index_Delete_Back_Name = CStr(drSubKey.GetValue(("dtOption_Color_Index_Delete_Back_Name"), "12 BurlyWood"))
            dtOption_Color_Index_Delete_Back_R = CShort(drSubKey.GetValue(("dtOption_Color_Index_Delete_Back_R"), System.Drawing.Color.BurlyWood.R))
            dtOption_Color_Index_Delete_Back_G = CShort(drSubKey.GetValue(("dtOption_Color_Index_Delete_Back_G"), System.Drawing.Color.BurlyWood.G))
            dtOption_Color_Index_Delete_Back_B = CShort(drSubKey.GetValue(("dtOption_Color_Index_Delete_Back_B"), System.Drawing.Color.BurlyWood.B))
            dtOption_Color_Index_Delete_Back_A = CShort(drSubKey.GetValue(("dtOption_Color_Index_Delete_Back_A"), System.Drawing.Color.BurlyWood.A))

            dtOption_Color_Index_Delete_Font_No = CShort(drSubKey.GetValue(("dtOption_Color_Index_Delete_Font_No"), 119))
            dtOption_Color_Index_Delete_Font_Name = CStr(drSubKey.GetValue(("dtOption_Color_Index_Delete_Font_Name"), "119 Snow"))
            dtOption_Color_Index_Delete_Font_R = CShort(drSubKey.GetValue(("dtOption_Color_Index_Delete_Font_R"), System.Drawing.Color.Snow.R))
            dtOption_Color_Index_Delete_Font_G = CShort(drSubKey.GetValue(("dtOption_Color_Index_Delete_Font_G"), System.Drawing.Color.Snow.G))
            dtOption_Color_Index_Delete_Font_B = CShort(drSubKey.GetValue(("dtOption_Color_Index_Delete_Font_B"), System.Drawing.Color.Snow.B))
            dtOption_Color_Index_Delete_Font_A = CShort(drSubKey.GetValue(("dtOption_Color_Index_Delete_Font_A"), System.Drawing.Color.Snow.A))

            dtOption_Color_Index_Hold_Back_No = CShort(drSubKey.GetValue(("dtOption_Color_Index_Hold_Back_No"), 115))
            dtOption_Color_Index_Hold_Back_Name = CStr(drSubKey.GetValue(("dtOption_Color_Index_Hold_Back_Name"), "115 Silver"))
            dtOption_Color_Index_Hold_Back_R = CShort(drSubKey.GetValue(("dtOption_Color_Index_Hold_Back_R"), System.Drawing.Color.Silver.R))
            dtOption_Color_Index_Hold_Back_G = CShort(drSubKey.GetValue(("dtOption_Color_Index_Hold_Back_G"), System.Drawing.Color.Silver.G))
            dtOption_Color_Index_Hold_Back_B = CShort(drSubKey.GetValue(("dtOption_Color_Index_Hold_Back_B"), System.Drawing.Color.Silver.B))
            dtOption_Color_Index_Hold_Back_A = CShort(drSubKey.GetValue(("dtOption_Color_Index_Hold_Back_A"), System.Drawing.Color.Silver.A))

            dtOption_Color_Index_Hold_Font_No = CShort(drSubKey.GetValue(("dtOption_Color_Index_Hold_Font_No"), 9))
            dtOption_Color_Index_Hold_Font_Name = CStr(drSubKey.GetValue(("dtOption_Color_Index_Hold_Font_Name"), "9 Blue"))
            dtOption_Color_Index_Hold_Font_R = CShort(drSubKey.GetValue(("dtOption_Color_Index_Hold_Font_R"), System.Drawing.Color.Blue.R))
            dtOption_Color_Index_Hold_Font_G = CShort(drSubKey.GetValue(("dtOption_Color_Index_Hold_Font_G"), System.Drawing.Color.Blue.G))
            dtOption_Color_Index_Hold_Font_B = CShort(drSubKey.GetValue(("dtOption_Color_Index_Hold_Font_B"), System.Drawing.Color.Blue.B))
            dtOption_Color_Index_Hold_Font_A = CShort(drSubKey.GetValue(("dtOption_Color_Index_Hold_Font_A"), System.Drawing.Color.Blue.A))

            dtOption_Color_Index_Select_Back_No = CShort(drSubKey.GetValue(("dtOption_Color_Index_Select_Back_No"), 43))
            dtOption_Color_Index_Select_Back_Name = CStr(drSubKey.GetValue(("dtOption_Color_Index_Select_Back_Name"), "43 Gray"))
            dtOption_Color_Index_Select_Back_R = CShort(drSubKey.GetValue(("dtOption_Color_Index_Select_Back_R"), System.Drawing.Color.Gray.R))
            dtOption_Color_Index_Select_Back_G = CShort(drSubKey.GetValue(("dtOption_Color_Index_Select_Back_G"), System.Drawing.Color.Gray.G))
            dtOption_Color_Index_Select_Back_B = CShort(drSubKey.GetValue(("dtOption_Color_Index_Select_Back_B"), System.Drawing.Color.Gray.B))
            dtOption_Color_Index_Select_Back_A = CShort(drSubKey.GetValue(("dtOption_Color_Index_Select_Back_A"), System.Drawing.Color.Gray.A))

            dtOption_Color_Index_Select_Font_No = CShort(drSubKey.GetValue(("dtOption_Color_Index_Select_Font_No"), 85))
            dtOption_Color_Index_Select_Font_Name = CStr(drSubKey.GetValue(("dtOption_Color_Index_Select_Font_Name"), "85 MistyRose"))
            dtOption_Color_Index_Select_Font_R = CShort(drSubKey.GetValue(("dtOption_Color_Index_Select_Font_R"), System.Drawing.Color.MistyRose.R))
            dtOption_Color_Index_Select_Font_G = CShort(drSubKey.GetValue(("dtOption_Color_Index_Select_Font_G"), System.Drawing.Color.MistyRose.G))
            dtOption_Color_Index_Select_Font_B = CShort(drSubKey.GetValue(("dtOption_Color_Index_Select_Font_B"), System.Drawing.Color.MistyRose.B))
            dtOption_Color_Index_Select_Font_A = CShort(drSubKey.GetValue(("dtOption_Color_Index_Select_Font_A"), System.Drawing.Color.MistyRose.A))

            ' This key too is closed only inside the found branch.
            drSubKey.Close()

        End If

        ' The Color objects are rebuilt whether or not the color section was found. When it was
        ' missing, they are built from whatever component values the variables already held.
        ' FromArgb takes alpha first, the reverse of the storage order, and throws an
        ' ArgumentException if any component lies outside 0 to 255.
        dtOption_Color_Form_Color = System.Drawing.Color.FromArgb(dtOption_Color_Form_Color_A, dtOption_Color_Form_Color_R, dtOption_Color_Form_Color_G, dtOption_Color_Form_Color_B)
        dtOption_Color_Form_Font = System.Drawing.Color.FromArgb(dtOption_Color_Form_Font_A, dtOption_Color_Form_Font_R, dtOption_Color_Form_Font_G, dtOption_Color_Form_Font_B)
        dtOption_Color_Menu_Button = System.Drawing.Color.FromArgb(dtOption_Color_Menu_Button_A, dtOption_Color_Menu_Button_R, dtOption_Color_Menu_Button_G, dtOption_Color_Menu_Button_B)
        dtOption_Color_Menu_Button_Font = System.Drawing.Color.FromArgb(dtOption_Color_Menu_Button_Font_A, dtOption_Color_Menu_Button_Font_R, dtOption_Color_Menu_Button_Font_G, dtOption_Color_Menu_Button_Font_B)
        dtOption_Color_Shcat_Button = System.Drawing.Color.FromArgb(dtOption_Color_Shcat_Button_A, dtOption_Color_Shcat_Button_R, dtOption_Color_Shcat_Button_G, dtOption_Color_Shcat_Button_B)
        dtOption_Color_Shcat_Button_Font = System.Drawing.Color.FromArgb(dtOption_Color_Shcat_Button_Font_A, dtOption_Color_Shcat_Button_Font_R, dtOption_Color_Shcat_Button_Font_G, dtOption_Color_Shcat_Button_Font_B)
        dtOption_Color_Index_Folder_Back = System.Drawing.Color.FromArgb(dtOption_Color_Index_Folder_Back_A, dtOption_Color_Index_Folder_Back_R, dtOption_Color_Index_Folder_Back_G, dtOption_Color_Index_Folder_Back_B)
        dtOption_Color_Index_Folder_Font = System.Drawing.Color.FromArgb(dtOption_Color_Index_Folder_Font_A, dtOption_Color_Index_Folder_Font_R, dtOption_Color_Index_Folder_Font_G, dtOption_Color_Index_Folder_Font_B)
        dtOption_Color_Index_File_Back = System.Drawing.Color.FromArgb(dtOption_Color_Index_File_Back_A, dtOption_Color_Index_File_Back_R, dtOption_Color_Index_File_Back_G, dtOption_Color_Index_File_Back_B)
        dtOption_Color_Index_File_Font = System.Drawing.Color.FromArgb(dtOption_Color_Index_File_Font_A, dtOption_Color_Index_File_Font_R, dtOption_Color_Index_File_Font_G, dtOption_Color_Index_File_Font_B)
        dtOption_Color_Index_Delete_Back = System.Drawing.Color.FromArgb(dtOption_Color_Index_Delete_Back_A, dtOption_Color_Index_Delete_Back_R, dtOption_Color_Index_Delete_Back_G, dtOption_Color_Index_Delete_Back_B)
        dtOption_Color_Index_Delete_Font = System.Drawing.Color.FromArgb(dtOption_Color_Index_Delete_Font_A, dtOption_Color_Index_Delete_Font_R, dtOption_Color_Index_Delete_Font_G, dtOption_Color_Index_Delete_Font_B)
        dtOption_Color_Index_Hold_Back = System.Drawing.Color.FromArgb(dtOption_Color_Index_Hold_Back_A, dtOption_Color_Index_Hold_Back_R, dtOption_Color_Index_Hold_Back_G, dtOption_Color_Index_Hold_Back_B)
        dtOption_Color_Index_Hold_Font = System.Drawing.Color.FromArgb(dtOption_Color_Index_Hold_Font_A, dtOption_Color_Index_Hold_Font_R, dtOption_Color_Index_Hold_Font_G, dtOption_Color_Index_Hold_Font_B)
        dtOption_Color_Index_Select_Back = System.Drawing.Color.FromArgb(dtOption_Color_Index_Select_Back_A, dtOption_Color_Index_Select_Back_R, dtOption_Color_Index_Select_Back_G, dtOption_Color_Index_Select_Back_B)
        dtOption_Color_Index_Select_Font = System.Drawing.Color.FromArgb(dtOption_Color_Index_Select_Font_A, dtOption_Color_Index_Select_Font_R, dtOption_Color_Index_Select_Font_G, dtOption_Color_Index_Select_Font_B)

        ' Selections 0 to 3 replace the form color with a fixed color, regardless of the stored
        ' components. For example, a value of 2 gives Black even if 40 DimGray is stored. Any
        ' other value keeps the ARGB color built above. The stored components are not changed, so
        ' Color_Save still writes them as they were.
        Select Case dtOption_Select_01
            Case 0
                dtOption_Color_Form_Color = System.Drawing.Color.DimGray
            Case 1
                dtOption_Color_Form_Color = System.Drawing.Color.Indigo
            Case 2
                dtOption_Color_Form_Color = System.Drawing.Color.Black
            Case 3
                dtOption_Color_Form_Color = System.Drawing.Color.Navy
        End Select

    End Sub

    ' レジストリカウント読込処理
    Sub History_Module_Registry_Sub_Watcher_Count_Input()

        Dim drSubKey As Microsoft.Win32.RegistryKey
        ' The count section is opened read-only; the counts are written back only by
        ' Registry_Count_Save.
        drSubKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Count_OpenSubKey, False)

        ' Initialize calls this reader last, so the mode string it leaves is the one Initialize
        ' ends with unless the license branch applies.
        dcProgram_Reg_Mode = ""
        If drSubKey Is Nothing Then ' レコードなし
            dcProgram_Reg_Mode = "Nothing"

            ' With no count section, the counts start over for today: the date becomes today's
            ' eight-digit year, month and day text and every counter becomes 0.
            dcProgram_Count.Watcher_Data = CStr(Format(Now, "yyyyMMdd"))
            dcProgram_Count.File_Out = 0
            dcProgram_Count.Changed = 0
            dcProgram_Count.Changed_Out = 0
            dcProgram_Count.Created = 0
            dcProgram_Count.Created_Out = 0
            dcProgram_Count.Deleted = 0
            dcProgram_Count.Deleted_Out = 0
            dcProgram_Count.Renamed = 0
            dcProgram_Count.Renamed_Out = 0

            dcProgram_Count.Data_Input = 0
            dcProgram_Count.Data_Output = 0

            dcProgram_Count.History_Changed = 0
            dcProgram_Count.History_Created = 0
            dcProgram_Count.History_Deleted = 0
            dcProgram_Count.History_Renamed = 0
            dcProgram_Count.Data_Error = 0
            dcProgram_Count.Buff_Skip = 0

            ' The sum is set to the reset counts here and in the new-day branch, but not when
            ' today's counts are loaded, where it keeps whatever it held before.
            dcProgram_Count_Sum = dcProgram_Count

        Else ' レジストリ読込

            ' The date default is the literal text Nothing, which never equals a formatted date,
            ' so a section without a date entry falls into the reset branch.
            dcProgram_Count.Watcher_Data = CStr(drSubKey.GetValue("dtWatcher_Watcher_Date", "Nothing"))

            ' Counts are kept only when the stored date text equals today's. A section last
            ' written on an earlier day is discarded and reset, and that reset reaches the
            ' registry only when Registry_Count_Save runs.
            If dcProgram_Count.Watcher_Data = CStr(Format(Now, "yyyyMMdd")) Then
                ' Each counter is read with CLng and defaults to 0, which converts either a stored
                ' number or the numeric text that Registry_Count_Save writes.
                dcProgram_Count.File_Out = CLng(drSubKey.GetValue("dtWatcher_Watcher_File_Out", 0))
                dcProgram_Count.Changed = CLng(drSubKey.GetValue("dtWatcher_Watcher_Changed", 0))
                dcProgram_Count.Changed_Out = CLng(drSubKey.GetValue("dtWatcher_Watcher_Changed_Out", 0))
                dcProgram_Count.Created = CLng(drSubKey.GetValue("dtWatcher_Watcher_Created", 0))
                dcProgram_Count.Created_Out = CLng(drSubKey.GetValue("dtWatcher_Watcher_Created_Out", 0))
                dcProgram_Count.Deleted = CLng(drSubKey.GetValue("dtWatcher_Watcher_Deleted", 0))
                dcProgram_Count.Deleted_Out = CLng(drSubKey.GetValue("dtWatcher_Watcher_Deleted_Out", 0))
                dcProgram_Count.Renamed = CLng(drSubKey.GetValue("dtWatcher_Watcher_Renamed", 0))
                dcProgram_Count.Renamed_Out = CLng(drSubKey.GetValue("dtWatcher_Watcher_Renamed_Out", 0))

                dcProgram_Count.Data_Input = CLng(drSubKey.GetValue("dtWatcher_Watcher_Data_Input", 0))
                dcProgram_Count.Data_Output = CLng(drSubKey.GetValue("dtWatcher_Watcher_Data_Output", 0))

                dcProgram_Count.History_Changed = CLng(drSubKey.GetValue("dtWatcher_Watcher_History_Changed", 0))
                dcProgram_Count.History_Created = CLng(drSubKey.GetValue("dtWatcher_Watcher_History_Created", 0))
                dcProgram_Count.History_Deleted = CLng(drSubKey.GetValue("dtWatcher_Watcher_History_Deleted", 0))
                dcProgram_Count.History_Renamed = CLng(drSubKey.GetValue("dtWatcher_Watcher_History_Renamed", 0))
                dcProgram_Count.Data_Error = CLng(drSubKey.GetValue("dtWatcher_Watcher_Data_Error", 0))
                dcProgram_Count.Buff_Skip = CLng(drSubKey.GetValue("dtWatcher_Watcher_Buff_Skip", 0))

                ' The key must be closed in both inner branches, because both run after a
                ' successful open.
                drSubKey.Close()
            Else
                ' A new day gets the same reset as a missing section: today's date, all counters
                ' 0, and the sum set equal to the counts.
                dcProgram_Count.Watcher_Data = CStr(Format(Now, "yyyyMMdd"))
                dcProgram_Count.File_Out = 0
                dcProgram_Count.Changed = 0
                dcProgram_Count.Changed_Out = 0
                dcProgram_Count.Created = 0
                dcProgram_Count.Created_Out = 0
                dcProgram_Count.Deleted = 0
                dcProgram_Count.Deleted_Out = 0
                dcProgram_Count.Renamed = 0
                dcProgram_Count.Renamed_Out = 0

                dcProgram_Count.Data_Input = 0
                dcProgram_Count.Data_Output = 0

                dcProgram_Count.History_Changed = 0
                dcProgram_Count.History_Created = 0
                dcProgram_Count.History_Deleted = 0
                dcProgram_Count.History_Renamed = 0
                dcProgram_Count.Data_Error = 0
                dcProgram_Count.Buff_Skip = 0

                dcProgram_Count_Sum = dcProgram_Count
                ' Only the key is closed here; the reset values stay in memory until they are
                ' saved.
                drSubKey.Close()
            End If

        End If

    End Sub
    ' レジストリ登録項目書込処理
    Sub History_Module_Registry_Sub_Registry_Save()

        Dim drSubKey As Microsoft.Win32.RegistryKey
        ' The option key is opened for writing, or created with its parents if it is absent, on
        ' the same versioned path Registry_Input reads.
        drSubKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Option_OpenSubKey, True)
        If drSubKey Is Nothing Then
            drSubKey = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Option_OpenSubKey)
        End If
        ' The home directory is written as text, including the literal word Nothing if that
        ' default was loaded and never changed.
        drSubKey.SetValue("dtOption_Home_Dir", CStr(dtOption_Home_Dir))

        ' Every selection from 00 to 99 is written on each save, changed or not. CInt makes each
        ' one an Int32, which SetValue stores as a DWORD, the form Registry_Input reads back with
        ' CInt.
        drSubKey.SetValue("dtOption_Select_00", CInt(dtOption_Select_00))
        drSubKey.SetValue("dtOption_Select_01", CInt(dtOption_Select_01))
        drSubKey.SetValue("dtOption_Select_02", CInt(dtOption_Select_02))
        drSubKey.SetValue("dtOption_Select_03", CInt(dtOption_Select_03))
        drSubKey.SetValue("dtOption_Select_04", CInt(dtOption_Select_04))
        drSubKey.SetValue("dtOption_Select_05", CInt(dtOption_Select_05))
        drSubKey.SetValue("dtOption_Select_06", CInt(dtOption_Select_06))
        drSubKey.SetValue("dtOption_Select_07", CInt(dtOption_Select_07))
        drSubKey.SetValue("dtOption_Select_08", CInt(dtOption_Select_08))
        drSubKey.SetValue("dtOption_Select_09", CInt(dtOption_Select_09)) ' WatcherLine(10行)
        drSubKey.SetValue("dtOption_Select_10", CInt(dtOption_Select_10))
        drSubKey.SetValue("dtOption_Select_11", CInt(dtOption_Select_11))
        drSubKey.SetValue("dtOption_Select_12", CInt(dtOption_Select_12))
        drSubKey.SetValue("dtOption_Select_13", CInt(dtOption_Select_13))
        drSubKey.SetValue("dtOption_Select_14", CInt(dtOption_Select_14))
        drSubKey.SetValue("dtOption_Select_15", CInt(dtOption_Select_15))
        drSubKey.SetValue("dtOption_Select_16", CInt(dtOption_Select_16))
        drSubKey.SetValue("dtOption_Select_17", CInt(dtOption_Select_17))
        drSubKey.SetValue("dtOption_Select_18", CInt(dtOption_Select_18))
        drSubKey.SetValue("dtOption_Select_19", CInt(dtOption_Select_19))
        drSubKey.SetValue("dtOption_Select_20", CInt(dtOption_Select_20)) ' Watcher数
        drSubKey.SetValue("dtOption_Select_21", CInt(dtOption_Select_21))
        drSubKey.SetValue("dtOption_Select_22", CInt(dtOption_Select_22))
        drSubKey.SetValue("dtOption_Select_23", CInt(dtOption_Select_23))
        drSubKey.SetValue("dtOption_Select_24", CInt(dtOption_Select_24))
        drSubKey.SetValue("dtOption_Select_25", CInt(dtOption_Select_25))
        drSubKey.SetValue("dtOption_Select_26", CInt(dtOption_Select_26))
        drSubKey.SetValue("dtOption_Select_27", CInt(dtOption_Select_27))
        drSubKey.SetValue("dtOption_Select_28", CInt(dtOption_Select_28))
        drSubKey.SetValue("dtOption_Select_29", CInt(dtOption_Select_29))
        drSubKey.SetValue("dtOption_Select_30", CInt(dtOption_Select_30))
        drSubKey.SetValue("dtOption_Select_31", CInt(dtOption_Select_31))
        drSubKey.SetValue("dtOption_Select_32", CInt(dtOption_Select_32))
        drSubKey.SetValue("dtOption_Select_33", CInt(dtOption_Select_33))
        drSubKey.SetValue("dtOption_Select_34", CInt(dtOption_Select_34))
        drSubKey.SetValue("dtOption_Select_35", CInt(dtOption_Select_35))
        drSubKey.SetValue("dtOption_Select_36", CInt(dtOption_Select_36))
        drSubKey.SetValue("dtOption_Select_37", CInt(dtOption_Select_37))
        drSubKey.SetValue("dtOption_Select_38", CInt(dtOption_Select_38)) 'Delete
        drSubKey.SetValue("dtOption_Select_39", CInt(dtOption_Select_39)) 'Data
        drSubKey.SetValue("dtOption_Select_40", CInt(dtOption_Select_40))
        drSubKey.SetValue("dtOption_Select_41", CInt(dtOption_Select_41))
        drSubKey.SetValue("dtOption_Select_42", CInt(dtOption_Select_42))
        drSubKey.SetValue("dtOption_Select_43", CInt(dtOption_Select_43))
        drSubKey.SetValue("dtOption_Select_44", CInt(dtOption_Select_44))
        drSubKey.SetValue("dtOption_Select_45", CInt(dtOption_Select_45))
        drSubKey.SetValue("dtOption_Select_46", CInt(dtOption_Select_46))
        drSubKey.SetValue("dtOption_Select_47", CInt(dtOption_Select_47))
        drSubKey.SetValue("dtOption_Select_48", CInt(dtOption_Select_48))
        drSubKey.SetValue("dtOption_Select_49", CInt(dtOption_Select_49))
        drSubKey.SetValue("dtOption_Select_50", CInt(dtOption_Select_50))
        drSubKey.SetValue("dtOption_Select_51", CInt(dtOption_Select_51))
        drSubKey.SetValue("dtOption_Select_52", CInt(dtOption_Select_52))
        drSubKey.SetValue("dtOption_Select_53", CInt(dtOption_Select_53))
        drSubKey.SetValue("dtOption_Select_54", CInt(dtOption_Select_54))
        drSubKey.SetValue("dtOption_Select_55", CInt(dtOption_Select_55))
        drSubKey.SetValue("dtOption_Select_56", CInt(dtOption_Select_56))
        drSubKey.SetValue("dtOption_Select_57", CInt(dtOption_Select_57))
        drSubKey.SetValue("dtOption_Select_58", CInt(dtOption_Select_58))
        drSubKey.SetValue("dtOption_Select_59", CInt(dtOption_Select_59))

        drSubKey.SetValue("dtOption_Select_60", CInt(dtOption_Select_60))
        drSubKey.SetValue("dtOption_Select_61", CInt(dtOption_Select_61))
        drSubKey.SetValue("dtOption_Select_62", CInt(dtOption_Select_62))
        drSubKey.SetValue("dtOption_Select_63", CInt(dtOption_Select_63))
        drSubKey.SetValue("dtOption_Select_64", CInt(dtOption_Select_64))
        drSubKey.SetValue("dtOption_Select_65", CInt(dtOption_Select_65))
        drSubKey.SetValue("dtOption_Select_66", CInt(dtOption_Select_66))
        drSubKey.SetValue("dtOption_Select_67", CInt(dtOption_Select_67))
        drSubKey.SetValue("dtOption_Select_68", CInt(dtOption_Select_68))
        drSubKey.SetValue("dtOption_Select_69", CInt(dtOption_Select_69))

        drSubKey.SetValue("dtOption_Select_70", CInt(dtOption_Select_70))
        drSubKey.SetValue("dtOption_Select_71", CInt(dtOption_Select_71))
        drSubKey.SetValue("dtOption_Select_72", CInt(dtOption_Select_72))
        drSubKey.SetValue("dtOption_Select_73", CInt(dtOption_Select_73))
        drSubKey.SetValue("dtOption_Select_74", CInt(dtOption_Select_74))
        drSubKey.SetValue("dtOption_Select_75", CInt(dtOption_Select_75))
        drSubKey.SetValue("dtOption_Select_76", CInt(dtOption_Select_76))
        drSubKey.SetValue("dtOption_Select_77", CInt(dtOption_Select_77))
        drSubKey.SetValue("dtOption_Select_78", CInt(dtOption_Select_78))
        drSubKey.SetValue("dtOption_Select_79", CInt(dtOption_Select_79))

        drSubKey.SetValue("dtOption_Select_80", CInt(dtOption_Select_80))
        drSubKey.SetValue("dtOption_Select_81", CInt(dtOption_Select_81))
        drSubKey.SetValue("dtOption_Select_82", CInt(dtOption_Select_82))
        drSubKey.SetValue("dtOption_Select_83", CInt(dtOption_Select_83))
        drSubKey.SetValue("dtOption_Select_84", CInt(dtOption_Select_84))
        drSubKey.SetValue("dtOption_Select_85", CInt(dtOption_Select_85))
        drSubKey.SetValue("dtOption_Select_86", CInt(dtOption_Select_86))
        drSubKey.SetValue("dtOption_Select_87", CInt(dtOption_Select_87))
        drSubKey.SetValue("dtOption_Select_88", CInt(dtOption_Select_88))
        drSubKey.SetValue("dtOption_Select_89", CInt(dtOption_Select_89))

        drSubKey.SetValue("dtOption_Select_90", CInt(dtOption_Select_90))
        drSubKey.SetValue("dtOption_Select_91", CInt(dtOption_Select_91))
        drSubKey.SetValue("dtOption_Select_92", CInt(dtOption_Select_92))
        drSubKey.SetValue("dtOption_Select_93", CInt(dtOption_Select_93))
        drSubKey.SetValue("dtOption_Select_94", CInt(dtOption_Select_94))
        drSubKey.SetValue("dtOption_Select_95", CInt(dtOption_Select_95))
        drSubKey.SetValue("dtOption_Select_96", CInt(dtOption_Select_96))
        drSubKey.SetValue("dtOption_Select_97", CInt(dtOption_Select_97))
        drSubKey.SetValue("dtOption_Select_98", CInt(dtOption_Select_98))
        drSubKey.SetValue("dtOption_Select_99", CInt(dtOption_Select_99))

        ' The processing date, time and count are written here; their defaults on reading are
        ' empty text and 0.
        drSubKey.SetValue("dtOption_Proc_Date", CStr(dtOption_Proc_Date))
        drSubKey.SetValue("dtOption_Proc_Time", CStr(dtOption_Proc_Time))
        drSubKey.SetValue("dtOption_Proc_Count", CInt(dtOption_Proc_Count))

        ' File date is the last value this save writes to the option section.
        drSubKey.SetValue("dtOption_File_Date", CStr(dtOption_File_Date))

        ' The key is closed so the next open of the option section, for example by
        ' Count_Registry_Save, starts from a released handle.
        drSubKey.Close()

    End Sub
    ' レジストリ書込処理 カラー
    Sub History_Module_Registry_Sub_Registry_Color_Save()

        Dim drSubKey As Microsoft.Win32.RegistryKey
        ' The color key is opened for writing, or created when absent, on the versioned color
        ' path.
        drSubKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Color_OpenSubKey, True)
        If drSubKey Is Nothing Then
            drSubKey = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Color_OpenSubKey)
        End If

        ' Numbers are passed to SetValue without conversion. SetValue stores an Int32 as a DWORD
        ' and any other numeric type as text, and Color_Input reads either form back with CShort.
        ' Only the stored components are written, never the fixed color chosen by the form color
        ' selection.
        drSubKey.SetValue(("dtOption_Color_Form_Color_No"), dtOption_Color_Form_Color_No)
        drSubKey.SetValue(("dtOption_Color_Form_Color_Name"), CStr(dtOption_Color_Form_Color_Name))
        drSubKey.SetValue(("dtOption_Color_Form_Color_R"), dtOption_Color_Form_Color_R)
        drSubKey.SetValue(("dtOption_Color_Form_Color_G"), dtOption_Color_Form_Color_G)
        drSubKey.SetValue(("dtOption_Color_Form_Color_B"), dtOption_Color_Form_Color_B)
        drSubKey.SetValue(("dtOption_Color_Form_Color_A"), dtOption_Color_Form_Color_A)

        drSubKey.SetValue(("dtOption_Color_Form_Font_No"), dtOption_Color_Form_Font_No)
        drSubKey.SetValue(("dtOption_Color_Form_Font_Name"), CStr(dtOption_Color_Form_Font_Name))
        drSubKey.SetValue(("dtOption_Color_Form_Font_R"), dtOption_Color_Form_Font_R)
        drSubKey.SetValue(("dtOption_Color_Form_Font_G"), dtOption_Color_Form_Font_G)
        drSubKey.SetValue(("dtOption_Color_Form_Font_B"), dtOption_Color_Form_Font_B)
        drSubKey.SetValue(("dtOption_Color_Form_Font_A"), dtOption_Color_Form_Font_A)

        drSubKey.SetValue(("dtOption_Color_Menu_Button_No"), dtOption_Color_Menu_Button_No)
        drSubKey.SetValue(("dtOption_Color_Menu_Button_Name"), CStr(dtOption_Color_Menu_Button_Name))
        drSubKey.SetValue(("dtOption_Color_Menu_Button_R"), dtOption_Color_Menu_Button_R)
        drSubKey.SetValue(("dtOption_Color_Menu_Button_G"), dtOption_Color_Menu_Button_G)
        drSubKey.SetValue(("dtOption_Color_Menu_Button_B"), dtOption_Color_Menu_Button_B)
        drSubKey.SetValue(("dtOption_Color_Menu_Button_A"), dtOption_Color_Menu_Button_A)

        drSubKey.SetValue(("dtOption_Color_Menu_Button_Font_No"), dtOption_Color_Menu_Button_Font_No)
        drSubKey.SetValue(("dtOption_Color_Menu_Button_Font_Name"), CStr(dtOption_Color_Menu_Button_Font_Name))
        drSubKey.SetValue(("dtOption_Color_Menu_Button_Font_R"), dtOption_Color_Menu_Button_Font_R)
        drSubKey.SetValue(("dtOption_Color_Menu_Button_Font_G"), dtOption_Color_Menu_Button_Font_G)
        drSubKey.SetValue(("dtOption_Color_Menu_Button_Font_B"), dtOption_Color_Menu_Button_Font_B)
        drSubKey.SetValue(("dtOption_Color_Menu_Button_Font_A"), dtOption_Color_Menu_Button_Font_A)

        drSubKey.SetValue(("dtOption_Color_Shcat_Button_No"), dtOption_Color_Shcat_Button_No)
        drSubKey.SetValue(("dtOption_Color_Shcat_Button_Name"), CStr(dtOption_Color_Shcat_Button_Name))
        drSubKey.SetValue(("dtOption_Color_Shcat_Button_R"), dtOption_Color_Shcat_Button_R)
        drSubKey.SetValue(("dtOption_Color_Shcat_Button_G"), dtOption_Color_Shcat_Button_G)
        drSubKey.SetValue(("dtOption_Color_Shcat_Button_B"), dtOption_Color_Shcat_Button_B)
        drSubKey.SetValue(("dtOption_Color_Shcat_Button_A"), dtOption_Color_Shcat_Button_A)

        drSubKey.SetValue(("dtOption_Color_Shcat_Button_Font_No"), dtOption_Color_Shcat_Button_Font_No)
        drSubKey.SetValue(("dtOption_Color_Shcat_Button_Font_Name"), CStr(dtOption_Color_Shcat_Button_Font_Name))
        drSubKey.SetValue(("dtOption_Color_Shcat_Button_Font_R"), dtOption_Color_Shcat_Button_Font_R)
        drSubKey.SetValue(("dtOption_Color_Shcat_Button_Font_G"), dtOption_Color_Shcat_Button_Font_G)
        drSubKey.SetValue(("dtOption_Color_Shcat_Button_Font_B"), dtOption_Color_Shcat_Button_Font_B)
        drSubKey.SetValue(("dtOption_Color_Shcat_Button_Font_A"), dtOption_Color_Shcat_Button_Font_A)

        ' The index back and font pairs follow in the same order and under the same value names as
        ' Color_Input, so each one round-trips through both procedures.
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Back_No"), dtOption_Color_Index_Folder_Back_No)
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Back_Name"), CStr(dtOption_Color_Index_Folder_Back_Name))
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Back_R"), dtOption_Color_Index_Folder_Back_R)
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Back_G"), dtOption_Color_Index_Folder_Back_G)
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Back_B"), dtOption_Color_Index_Folder_Back_B)
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Back_A"), dtOption_Color_Index_Folder_Back_A)

        drSubKey.SetValue(("dtOption_Color_Index_Folder_Font_No"), dtOption_Color_Index_Folder_Font_No)
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Font_Name"), CStr(dtOption_Color_Index_Folder_Font_Name))
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Font_R"), dtOption_Color_Index_Folder_Font_R)
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Font_G"), dtOption_Color_Index_Folder_Font_G)
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Font_B"), dtOption_Color_Index_Folder_Font_B)
        drSubKey.SetValue(("dtOption_Color_Index_Folder_Font_A"), dtOption_Color_Index_Folder_Font_A)

        drSubKey.SetValue(("dtOption_Color_Index_File_Back_No"), dtOption_Color_Index_File_Back_No)
        drSubKey.SetValue(("dtOption_Color_Index_File_Back_Name"), CStr(dtOption_Color_Index_File_Back_Name))
        drSubKey.SetValue(("dtOption_Color_Index_File_Back_R"), dtOption_Color_Index_File_Back_R)
        drSubKey.SetValue(("dtOption_Color_Index_File_Back_G"), dtOption_Color_Index_File_Back_G)
        drSubKey.SetValue(("dtOption_Color_Index_File_Back_B"), dtOption_Color_Index_File_Back_B)
        drSubKey.SetValue(("dtOption_Color_Index_File_Back_A"), dtOption_Color_Index_File_Back_A)

        drSubKey.SetValue(("dtOption_Color_Index_File_Font_No"), dtOption_Color_Index_File_Font_No)
        drSubKey.SetValue(("dtOption_Color_Index_File_Font_Name"), CStr(dtOption_Color_Index_File_Font_Name))
        drSubKey.SetValue(("dtOption_Color_Index_File_Font_R"), dtOption_Color_Index_File_Font_R)
        drSubKey.SetValue(("dtOption_Color_Index_File_Font_G"), dtOption_Color_Index_File_Font_G)
        drSubKey.SetValue(("dtOption_Color_Index_File_Font_B"), dtOption_Color_Index_File_Font_B)
        drSubKey.SetValue(("dtOption_Color_Index_File_Font_A"), dtOption_Color_Index_File_Font_A)

        drSubKey.SetValue(("dtOption_Color_Index_Delete_Back_No"), dtOption_Color_Index_Delete_Back_No)
        drSubKey.SetValue(("dtOption_Color_Index_Delete_Back_Name"), CStr(dtOption_Color_Index_Delete_Back_Name))
        drSubKey.SetValue(("dtOption_Color_Index_Delete_Back_R"), dtOption_Color_Index_Delete_Back_R)
        drSubKey.SetValue(("dtOption_Color_Index_Delete_Back_G"), dtOption_Color_Index_Delete_Back_G)
        drSubKey.SetValue(("dtOption_Color_Index_Delete_Back_B"), dtOption_Color_Index_Delete_Back_B)
        drSubKey.SetValue(("dtOption_Color_Index_Delete_Back_A"), dtOption_Color_Index_Delete_Back_A)

        drSubKey.SetValue(("dtOption_Color_Index_Delete_Font_No"), dtOption_Color_Index_Delete_Font_No)
        drSubKey.SetValue(("dtOption_Color_Index_Delete_Font_Name"), CStr(dtOption_Color_Index_Delete_Font_Name))
        drSubKey.SetValue(("dtOption_Color_Index_Delete_Font_R"), dtOption_Color_Index_Delete_Font_R)
        drSubKey.SetValue(("dtOption_Color_Index_Delete_Font_G"), dtOption_Color_Index_Delete_Font_G)
        drSubKey.SetValue(("dtOption_Color_Index_Delete_Font_B"), dtOption_Color_Index_Delete_Font_B)
        drSubKey.SetValue(("dtOption_Color_Index_Delete_Font_A"), dtOption_Color_Index_Delete_Font_A)

        drSubKey.SetValue(("dtOption_Color_Index_Hold_Back_No"), dtOption_Color_Index_Hold_Back_No)
        drSubKey.SetValue(("dtOption_Color_Index_Hold_Back_Name"), CStr(dtOption_Color_Index_Hold_Back_Name))
        drSubKey.SetValue(("dtOption_Color_Index_Hold_Back_R"), dtOption_Color_Index_Hold_Back_R)
        drSubKey.SetValue(("dtOption_Color_Index_Hold_Back_G"), dtOption_Color_Index_Hold_Back_G)
        drSubKey.SetValue(("dtOption_Color_Index_Hold_Back_B"), dtOption_Color_Index_Hold_Back_B)
        drSubKey.SetValue(("dtOption_Color_Index_Hold_Back_A"), dtOption_Color_Index_Hold_Back_A)

        drSubKey.SetValue(("dtOption_Color_Index_Hold_Font_No"), dtOption_Color_Index_Hold_Font_No)
        drSubKey.SetValue(("dtOption_Color_Index_Hold_Font_Name"), CStr(dtOption_Color_Index_Hold_Font_Name))
        drSubKey.SetValue(("dtOption_Color_Index_Hold_Font_R"), dtOption_Color_Index_Hold_Font_R)
        drSubKey.SetValue(("dtOption_Color_Index_Hold_Font_G"), dtOption_Color_Index_Hold_Font_G)
        drSubKey.SetValue(("dtOption_Color_Index_Hold_Font_B"), dtOption_Color_Index_Hold_Font_B)
        drSubKey.SetValue(("dtOption_Color_Index_Hold_Font_A"), dtOption_Color_Index_Hold_Font_A)

        drSubKey.SetValue(("dtOption_Color_Index_Select_Back_No"), dtOption_Color_Index_Select_Back_No)
        drSubKey.SetValue(("dtOption_Color_Index_Select_Back_Name"), CStr(dtOption_Color_Index_Select_Back_Name))
        drSubKey.SetValue(("dtOption_Color_Index_Select_Back_R"), dtOption_Color_Index_Select_Back_R)
        drSubKey.SetValue(("dtOption_Color_Index_Select_Back_G"), dtOption_Color_Index_Select_Back_G)
        drSubKey.SetValue(("dtOption_Color_Index_Select_Back_B"), dtOption_Color_Index_Select_Back_B)
        drSubKey.SetValue(("dtOption_Color_Index_Select_Back_A"), dtOption_Color_Index_Select_Back_A)

        drSubKey.SetValue(("dtOption_Color_Index_Select_Font_No"), dtOption_Color_Index_Select_Font_No)
        drSubKey.SetValue(("dtOption_Color_Index_Select_Font_Name"), CStr(dtOption_Color_Index_Select_Font_Name))
        drSubKey.SetValue(("dtOption_Color_Index_Select_Font_R"), dtOption_Color_Index_Select_Font_R)
        drSubKey.SetValue(("dtOption_Color_Index_Select_Font_G"), dtOption_Color_Index_Select_Font_G)
        drSubKey.SetValue(("dtOption_Color_Index_Select_Font_B"), dtOption_Color_Index_Select_Font_B)
        drSubKey.SetValue(("dtOption_Color_Index_Select_Font_A"), dtOption_Color_Index_Select_Font_A)

        ' The key is closed after every element has been written, so all six entries of each
        ' element are written during one open of the key.
        drSubKey.Close()

    End Sub
    ' レジストリ書込処理 マージ・集計件数
    Sub History_Module_Registry_Sub_Count_Registry_Save()

        ' Writes the merge, aggregate and master counters into the option section, under the names
        ' Registry_Input reads back.
        Dim drSubKey As Microsoft.Win32.RegistryKey
        ' This opens the same option section as Registry_Save. The two saves can run independently
        ' because SetValue changes only the values it names and leaves the rest in place.
        drSubKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Option_OpenSubKey, True)
        If drSubKey Is Nothing Then
            drSubKey = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Option_OpenSubKey)
        End If

        ' The merge date is written as text and its processing count with CInt, matching the CStr
        ' and CInt reads in Registry_Input.
        drSubKey.SetValue("dtOption_Merge_Date", CStr(dtOption_Merge_Date))
        drSubKey.SetValue("dtOption_Merge_Proc_Count", CInt(dtOption_Merge_Proc_Count))

        drSubKey.SetValue("dtOption_Aggregate_Date", CStr(dtOption_Aggregate_Date))
        drSubKey.SetValue("dtOption_Aggregate_File_No", CInt(dtOption_Aggregate_File_No))

        ' The master path and date are text, and the three master numbers are Int32 values stored
        ' as DWORDs.
        drSubKey.SetValue("dtOption_Sum_Master_Path", CStr(dtOption_Sum_Master_Path))
        drSubKey.SetValue("dtOption_Sum_Master_Date", CStr(dtOption_Sum_Master_Date))
        drSubKey.SetValue("dtOption_Sum_Master_Date_No", CInt(dtOption_Sum_Master_Date_No))
        drSubKey.SetValue("dtOption_Sum_Master_File_No", CInt(dtOption_Sum_Master_File_No))
        drSubKey.SetValue("dtOption_Sum_Master_Use_Entry", CInt(dtOption_Sum_Master_Use_Entry))

        ' Old master date and file number complete the set that Registry_Input reads after the
        ' processing values.
        drSubKey.SetValue("dtOption_Old_Master_Date", CStr(dtOption_Old_Master_Date))
        drSubKey.SetValue("dtOption_Old_Master_File_No", CInt(dtOption_Old_Master_File_No))

        ' The key is closed once the last counter has been written.
        drSubKey.Close()

    End Sub
    ' レジストリ書込処理 監視数
    Sub History_Module_Registry_Sub_Registry_Count_Save()

        Dim drSubKey As Microsoft.Win32.RegistryKey
        ' The count key is opened for writing, or created when absent, on the versioned count
        ' path.
        drSubKey = My.Computer.Registry.CurrentUser.OpenSubKey(drProgram_Count_OpenSubKey, True)
        If drSubKey Is Nothing Then
            drSubKey = My.Computer.Registry.CurrentUser.CreateSubKey(drProgram_Count_OpenSubKey)
        End If
        ' The field Watcher_Data is written under the value name dtWatcher_Watcher_Date, which is
        ' the name Watcher_Count_Input compares with today's date.
        drSubKey.SetValue(("dtWatcher_Watcher_Date"), CStr(dcProgram_Count.Watcher_Data))
        ' CLng produces an Int64, which SetValue stores as text rather than a DWORD;
        ' Watcher_Count_Input turns it back into a number with CLng.
        drSubKey.SetValue(("dtWatcher_Watcher_File_Out"), CLng(dcProgram_Count.File_Out))
        drSubKey.SetValue(("dtWatcher_Watcher_Changed"), CLng(dcProgram_Count.Changed))
        drSubKey.SetValue(("dtWatcher_Watcher_Changed_Out"), CLng(dcProgram_Count.Changed_Out))
        drSubKey.SetValue(("dtWatcher_Watcher_Created"), CLng(dcProgram_Count.Created))
        drSubKey.SetValue(("dtWatcher_Watcher_Created_Out"), CLng(dcProgram_Count.Created_Out))
        drSubKey.SetValue(("dtWatcher_Watcher_Deleted"), CLng(dcProgram_Count.Deleted))
        drSubKey.SetValue(("dtWatcher_Watcher_Deleted_Out"), CLng(dcProgram_Count.Deleted_Out))
        drSubKey.SetValue(("dtWatcher_Watcher_Renamed"), CLng(dcProgram_Count.Renamed))
        drSubKey.SetValue(("dtWatcher_Watcher_Renamed_Out"), CLng(dcProgram_Count.Renamed_Out))

        ' The data input and output counters are written between the event counters and the
        ' history counters, in the same order Watcher_Count_Input reads them.
        drSubKey.SetValue(("dtWatcher_Watcher_Data_Input"), CLng(dcProgram_Count.Data_Input))
        drSubKey.SetValue(("dtWatcher_Watcher_Data_Output"), CLng(dcProgram_Count.Data_Output))

        drSubKey.SetValue(("dtWatcher_Watcher_History_Changed"), CLng(dcProgram_Count.History_Changed))
        drSubKey.SetValue(("dtWatcher_Watcher_History_Created"), CLng(dcProgram_Count.History_Created))
        drSubKey.SetValue(("dtWatcher_Watcher_History_Deleted"), CLng(dcProgram_Count.History_Deleted))
        drSubKey.SetValue(("dtWatcher_Watcher_History_Renamed"), CLng(dcProgram_Count.History_Renamed))
        drSubKey.SetValue(("dtWatcher_Watcher_Data_Error"), CLng(dcProgram_Count.Data_Error))
        ' The sum is not written; only the daily counts and their date are kept between runs.
        drSubKey.SetValue(("dtWatcher_Watcher_Buff_Skip"), CLng(dcProgram_Count.Buff_Skip))

        ' The handle is released after the last counter, so the next read in Watcher_Count_Input
        ' sees the full set.
        drSubKey.Close()

    End Sub

End Module

''' <summary>
''' The sixteen colours every program paints with, each kept as the colour itself and as the
''' number, name and A, R, G, B parts that the registry's colour section stores, and the colour list
''' (dtColor) that colour numbers index. History_Module_Registry_Sub_Color_Input overwrites the
''' defaults set here with the saved ones.
''' </summary>
Module History_Module_Color

#Region "色情報"
    ''' <summary>
    ''' Each of the sixteen colour slots is the same group of three declarations: the Color itself,
    ''' five Shorts for its colour number and its A, R, G, B parts, and the name text.
    ''' History_Module_Color_Default fills a whole group from one colour number, so the parts agree
    ''' after First_Initilaize. Code that changes one member of a group has to change the others
    ''' itself, since nothing here keeps them in step.
    ''' </summary>
    Public dtOption_Color_Form_Color As System.Drawing.Color
    ''' <summary>
    ''' Short holds both ranges that end up here: colour numbers 0 to 133, the indexes of
    ''' dcColor_List, and channel values 0 to 255 widened from Color's Byte parts.
    ''' </summary>
    Public dtOption_Color_Form_Color_No, dtOption_Color_Form_Color_R, dtOption_Color_Form_Color_G, dtOption_Color_Form_Color_B, dtOption_Color_Form_Color_A As Short
    ''' <summary>
    ''' The name is the number and the colour name joined by a space, such as "40 DimGray" for this
    ''' slot's default. It is not the bare name that Color.FromName takes.
    ''' </summary>
    Public dtOption_Color_Form_Color_Name As String
    ''' <summary>
    ''' Text colour for the form. Its default, number 130, is White, which sits against the DimGray
    ''' of number 40.
    ''' </summary>
    Public dtOption_Color_Form_Font As System.Drawing.Color
    Public dtOption_Color_Form_Font_No, dtOption_Color_Form_Font_R, dtOption_Color_Form_Font_G, dtOption_Color_Form_Font_B, dtOption_Color_Form_Font_A As Short
    Public dtOption_Color_Form_Font_Name As String
    ''' <summary>
    ''' Both menu button slots start from 43, Gray, with 130, White, for their text.
    ''' </summary>
    Public dtOption_Color_Menu_Button As System.Drawing.Color
    Public dtOption_Color_Menu_Button_No, dtOption_Color_Menu_Button_R, dtOption_Color_Menu_Button_G, dtOption_Color_Menu_Button_B, dtOption_Color_Menu_Button_A As Short
    Public dtOption_Color_Menu_Button_Name As String
    Public dtOption_Color_Menu_Button_Font As System.Drawing.Color
    Public dtOption_Color_Menu_Button_Font_No, dtOption_Color_Menu_Button_Font_R, dtOption_Color_Menu_Button_Font_G, dtOption_Color_Menu_Button_Font_B, dtOption_Color_Menu_Button_Font_A As Short
    Public dtOption_Color_Menu_Button_Font_Name As String
    ''' <summary>
    ''' The Shcat button slots default to 73, Maroon, with 85, MistyRose, for their text.
    ''' </summary>
    Public dtOption_Color_Shcat_Button As System.Drawing.Color
    Public dtOption_Color_Shcat_Button_No, dtOption_Color_Shcat_Button_R, dtOption_Color_Shcat_Button_G, dtOption_Color_Shcat_Button_B, dtOption_Color_Shcat_Button_A As Short
    Public dtOption_Color_Shcat_Button_Name As String
    Public dtOption_Color_Shcat_Button_Font As System.Drawing.Color
    Public dtOption_Color_Shcat_Button_Font_No, dtOption_Color_Shcat_Button_Font_R, dtOption_Color_Shcat_Button_Font_G, dtOption_Color_Shcat_Button_Font_B, dtOption_Color_Shcat_Button_Font_A As Short
    Public dtOption_Color_Shcat_Button_Font_Name As String
    ''' <summary>
    ''' The Index slots come as back and font pairs for five kinds of entry: folder, file, delete,
    ''' hold and select. Folder entries default to 68, LightYellow, with 9, Blue, text.
    ''' </summary>
    Public dtOption_Color_Index_Folder_Back As System.Drawing.Color
    Public dtOption_Color_Index_Folder_Back_No, dtOption_Color_Index_Folder_Back_R, dtOption_Color_Index_Folder_Back_G, dtOption_Color_Index_Folder_Back_B, dtOption_Color_Index_Folder_Back_A As Short
    Public dtOption_Color_Index_Folder_Back_Name As String
    Public dtOption_Color_Index_Folder_Font As System.Drawing.Color
    Public dtOption_Color_Index_Folder_Font_No, dtOption_Color_Index_Folder_Font_R, dtOption_Color_Index_Folder_Font_G, dtOption_Color_Index_Folder_Font_B, dtOption_Color_Index_Folder_Font_A As Short
    Public dtOption_Color_Index_Folder_Font_Name As String
    ''' <summary>
    ''' File entries default to 85, MistyRose, with Blue text.
    ''' </summary>
    Public dtOption_Color_Index_File_Back As System.Drawing.Color
    Public dtOption_Color_Index_File_Back_No, dtOption_Color_Index_File_Back_R, dtOption_Color_Index_File_Back_G, dtOption_Color_Index_File_Back_B, dtOption_Color_Index_File_Back_A As Short
    Public dtOption_Color_Index_File_Back_Name As String
    Public dtOption_Color_Index_File_Font As System.Drawing.Color
    Public dtOption_Color_Index_File_Font_No, dtOption_Color_Index_File_Font_R, dtOption_Color_Index_File_Font_G, dtOption_Color_Index_File_Font_B, dtOption_Color_Index_File_Font_A As Short
    Public dtOption_Color_Index_File_Font_Name As String
    ''' <summary>
    ''' Delete entries default to 12, BurlyWood, with 119, Snow, for their text.
    ''' </summary>
    Public dtOption_Color_Index_Delete_Back As System.Drawing.Color
    Public dtOption_Color_Index_Delete_Back_No, dtOption_Color_Index_Delete_Back_R, dtOption_Color_Index_Delete_Back_G, dtOption_Color_Index_Delete_Back_B, dtOption_Color_Index_Delete_Back_A As Short
    Public dtOption_Color_Index_Delete_Back_Name As String
    Public dtOption_Color_Index_Delete_Font As System.Drawing.Color
    Public dtOption_Color_Index_Delete_Font_No, dtOption_Color_Index_Delete_Font_R, dtOption_Color_Index_Delete_Font_G, dtOption_Color_Index_Delete_Font_B, dtOption_Color_Index_Delete_Font_A As Short
    Public dtOption_Color_Index_Delete_Font_Name As String
    ''' <summary>
    ''' Hold entries default to 115, Silver, with Blue text.
    ''' </summary>
    Public dtOption_Color_Index_Hold_Back As System.Drawing.Color
    Public dtOption_Color_Index_Hold_Back_No, dtOption_Color_Index_Hold_Back_R, dtOption_Color_Index_Hold_Back_G, dtOption_Color_Index_Hold_Back_B, dtOption_Color_Index_Hold_Back_A As Short
    Public dtOption_Color_Index_Hold_Back_Name As String
    Public dtOption_Color_Index_Hold_Font As System.Drawing.Color
    Public dtOption_Color_Index_Hold_Font_No, dtOption_Color_Index_Hold_Font_R, dtOption_Color_Index_Hold_Font_G, dtOption_Color_Index_Hold_Font_B, dtOption_Color_Index_Hold_Font_A As Short
    Public dtOption_Color_Index_Hold_Font_Name As String
    ''' <summary>
    ''' Select entries default to 43, Gray, with 85, MistyRose, text.
    ''' </summary>
    Public dtOption_Color_Index_Select_Back As System.Drawing.Color
    Public dtOption_Color_Index_Select_Back_No, dtOption_Color_Index_Select_Back_R, dtOption_Color_Index_Select_Back_G, dtOption_Color_Index_Select_Back_B, dtOption_Color_Index_Select_Back_A As Short
    Public dtOption_Color_Index_Select_Back_Name As String
    Public dtOption_Color_Index_Select_Font As System.Drawing.Color
    Public dtOption_Color_Index_Select_Font_No, dtOption_Color_Index_Select_Font_R, dtOption_Color_Index_Select_Font_G, dtOption_Color_Index_Select_Font_B, dtOption_Color_Index_Select_Font_A As Short
    Public dtOption_Color_Index_Select_Font_Name As String
#End Region

#Region "色見本"
#If Not SETUP_COLOR_TABLE Then
    ' The setup program declares and fills its own copy of this list in its History_Module_Table.
    Public dtColor() As System.Drawing.Color = New System.Drawing.Color(135) {}
#End If

    ' The colour list of the setup program's table, in its order: colour number n is entry n.
    Private ReadOnly dcColor_List() As String = (
        "AliceBlue,AntiqueWhite,Aqua,Aquamarine,Azure,Beige,Bisque,Black,BlanchedAlmond,Blue,BlueViolet,Brown,BurlyWood," &
        "CadetBlue,Chartreuse,Chocolate,Coral,CornflowerBlue,Cornsilk,Crimson,Cyan,DarkBlue,DarkCyan,DarkGoldenrod,DarkGray," &
        "DarkGreen,DarkKhaki,DarkMagenta,DarkOliveGreen,DarkOrange,DarkOrchid,DarkRed,DarkSalmon,DarkSeaGreen,DarkSlateBlue," &
        "DarkSlateGray,DarkTurquoise,DarkViolet,DeepPink,DeepSkyBlue,DimGray,Gold,Goldenrod,Gray,Green,GreenYellow,Honeydew," &
        "HotPink,IndianRed,Indigo,Ivory,Khaki,Lavender,LavenderBlush,LawnGreen,LemonChiffon,LightBlue,LightCoral,LightCyan," &
        "LightGoldenrodYellow,LightGray,LightGreen,LightPink,LightSalmon,LightSeaGreen,LightSkyBlue,LightSlateGray,LightSteelBlue," &
        "LightYellow,Lime,LimeGreen,Linen,Magenta,Maroon,MediumAquamarine,MediumBlue,MediumOrchid,MediumPurple,MediumSeaGreen," &
        "MediumSlateBlue,MediumSpringGreen,MediumTurquoise,MediumVioletRed,MidnightBlue,MintCream,MistyRose,Moccasin,NavajoWhite," &
        "Navy,OldLace,Olive,OliveDrab,Orange,OrangeRed,Orchid,PaleGoldenrod,PaleGreen,PaleTurquoise,PaleVioletRed,PapayaWhip," &
        "PeachPuff,Peru,Pink,Plum,PowderBlue,Purple,Red,RosyBrown,RoyalBlue,SaddleBrown,Salmon,SandyBrown,SeaGreen,SeaShell," &
        "Sienna,Silver,SkyBlue,SlateBlue,SlateGray,Snow,SpringGreen,SteelBlue,Tan,Teal,Thistle,Tomato,Transparent,Turquoise," &
        "Violet,Wheat,White,WhiteSmoke,Yellow,YellowGreen").Split(","c)
#End Region

    ''' <summary>
    ''' Sets every colour to the default that the registry's colour section falls back to, and fills
    ''' the colour list.
    ''' </summary>
    Sub History_Module_Table_Color_First_Initilaize()

        ' The loop is bounded by the name list, not by dtColor. The 134 names fill entries 0 to
        ' 133, so colour number n always means both dtColor(n) and dcColor_List(n), and dtColor
        ' must hold at least 134 entries. Inserting a name anywhere but the end renumbers every
        ' later colour. That changes what each stored number and each default number below stands
        ' for.
        For wkNo As Integer = 0 To dcColor_List.Length - 1
            ' FromName takes each name as a known colour. Transparent, number 126, comes back with
            ' alpha 0, and every other entry comes back fully opaque.
            dtColor(wkNo) = System.Drawing.Color.FromName(dcColor_List(wkNo))
        Next

        ' Each call hands the helper one slot's Color, number, name and four parts ByRef, so it
        ' writes straight into the module's fields. Each call touches only its own group, so the
        ' order of the calls is free. The numbers must stay within 0 to 133. Here 40 gives
        ' DimGray, with R, G and B of 105 and A of 255.
        History_Module_Color_Default(40, dtOption_Color_Form_Color, dtOption_Color_Form_Color_No, dtOption_Color_Form_Color_Name, dtOption_Color_Form_Color_R, dtOption_Color_Form_Color_G, dtOption_Color_Form_Color_B, dtOption_Color_Form_Color_A)
        History_Module_Color_Default(130, dtOption_Color_Form_Font, dtOption_Color_Form_Font_No, dtOption_Color_Form_Font_Name, dtOption_Color_Form_Font_R, dtOption_Color_Form_Font_G, dtOption_Color_Form_Font_B, dtOption_Color_Form_Font_A)
        History_Module_Color_Default(43, dtOption_Color_Menu_Button, dtOption_Color_Menu_Button_No, dtOption_Color_Menu_Button_Name, dtOption_Color_Menu_Button_R, dtOption_Color_Menu_Button_G, dtOption_Color_Menu_Button_B, dtOption_Color_Menu_Button_A)
        History_Module_Color_Default(130, dtOption_Color_Menu_Button_Font, dtOption_Color_Menu_Button_Font_No, dtOption_Color_Menu_Button_Font_Name, dtOption_Color_Menu_Button_Font_R, dtOption_Color_Menu_Button_Font_G, dtOption_Color_Menu_Button_Font_B, dtOption_Color_Menu_Button_Font_A)
        History_Module_Color_Default(73, dtOption_Color_Shcat_Button, dtOption_Color_Shcat_Button_No, dtOption_Color_Shcat_Button_Name, dtOption_Color_Shcat_Button_R, dtOption_Color_Shcat_Button_G, dtOption_Color_Shcat_Button_B, dtOption_Color_Shcat_Button_A)
        History_Module_Color_Default(85, dtOption_Color_Shcat_Button_Font, dtOption_Color_Shcat_Button_Font_No, dtOption_Color_Shcat_Button_Font_Name, dtOption_Color_Shcat_Button_Font_R, dtOption_Color_Shcat_Button_Font_G, dtOption_Color_Shcat_Button_Font_B, dtOption_Color_Shcat_Button_Font_A)
        History_Module_Color_Default(68, dtOption_Color_Index_Folder_Back, dtOption_Color_Index_Folder_Back_No, dtOption_Color_Index_Folder_Back_Name, dtOption_Color_Index_Folder_Back_R, dtOption_Color_Index_Folder_Back_G, dtOption_Color_Index_Folder_Back_B, dtOption_Color_Index_Folder_Back_A)
        ' Number 9, Blue, is the text default of three Index slots: folder, file and hold.
        History_Module_Color_Default(9, dtOption_Color_Index_Folder_Font, dtOption_Color_Index_Folder_Font_No, dtOption_Color_Index_Folder_Font_Name, dtOption_Color_Index_Folder_Font_R, dtOption_Color_Index_Folder_Font_G, dtOption_Color_Index_Folder_Font_B, dtOption_Color_Index_Folder_Font_A)
        History_Module_Color_Default(85, dtOption_Color_Index_File_Back, dtOption_Color_Index_File_Back_No, dtOption_Color_Index_File_Back_Name, dtOption_Color_Index_File_Back_R, dtOption_Color_Index_File_Back_G, dtOption_Color_Index_File_Back_B, dtOption_Color_Index_File_Back_A)
        History_Module_Color_Default(9, dtOption_Color_Index_File_Font, dtOption_Color_Index_File_Font_No, dtOption_Color_Index_File_Font_Name, dtOption_Color_Index_File_Font_R, dtOption_Color_Index_File_Font_G, dtOption_Color_Index_File_Font_B, dtOption_Color_Index_File_Font_A)
        History_Module_Color_Default(12, dtOption_Color_Index_Delete_Back, dtOption_Color_Index_Delete_Back_No, dtOption_Color_Index_Delete_Back_Name, dtOption_Color_Index_Delete_Back_R, dtOption_Color_Index_Delete_Back_G, dtOption_Color_Index_Delete_Back_B, dtOption_Color_Index_Delete_Back_A)
        History_Module_Color_Default(119, dtOption_Color_Index_Delete_Font, dtOption_Color_Index_Delete_Font_No, dtOption_Color_Index_Delete_Font_Name, dtOption_Color_Index_Delete_Font_R, dtOption_Color_Index_Delete_Font_G, dtOption_Color_Index_Delete_Font_B, dtOption_Color_Index_Delete_Font_A)
        History_Module_Color_Default(115, dtOption_Color_Index_Hold_Back, dtOption_Color_Index_Hold_Back_No, dtOption_Color_Index_Hold_Back_Name, dtOption_Color_Index_Hold_Back_R, dtOption_Color_Index_Hold_Back_G, dtOption_Color_Index_Hold_Back_B, dtOption_Color_Index_Hold_Back_A)
        History_Module_Color_Default(9, dtOption_Color_Index_Hold_Font, dtOption_Color_Index_Hold_Font_No, dtOption_Color_Index_Hold_Font_Name, dtOption_Color_Index_Hold_Font_R, dtOption_Color_Index_Hold_Font_G, dtOption_Color_Index_Hold_Font_B, dtOption_Color_Index_Hold_Font_A)
        History_Module_Color_Default(43, dtOption_Color_Index_Select_Back, dtOption_Color_Index_Select_Back_No, dtOption_Color_Index_Select_Back_Name, dtOption_Color_Index_Select_Back_R, dtOption_Color_Index_Select_Back_G, dtOption_Color_Index_Select_Back_B, dtOption_Color_Index_Select_Back_A)
        History_Module_Color_Default(85, dtOption_Color_Index_Select_Font, dtOption_Color_Index_Select_Font_No, dtOption_Color_Index_Select_Font_Name, dtOption_Color_Index_Select_Font_R, dtOption_Color_Index_Select_Font_G, dtOption_Color_Index_Select_Font_B, dtOption_Color_Index_Select_Font_A)

    End Sub

    ' 色番号から色・番号・名称(例 "40 DimGray")・ARGBを設定
    Private Sub History_Module_Color_Default(wkNo As Short, ByRef rColor As System.Drawing.Color, ByRef rNo As Short, ByRef rName As String,
                                             ByRef rR As Short, ByRef rG As Short, ByRef rB As Short, ByRef rA As Short)
        ' wkNo indexes dcColor_List directly. A number below 0 or past 133 raises
        ' IndexOutOfRangeException here, before any ByRef member is written, so the slot keeps
        ' what it had.
        rColor = System.Drawing.Color.FromName(dcColor_List(wkNo))
        rNo = wkNo
        ' The & turns the Short into its decimal text, so 130 gives "130 White".
        rName = wkNo & " " & dcColor_List(wkNo)
        ' R, G, B and A are Bytes on Color and are widened to Short. For 130, White, all four are
        ' 255.
        rR = rColor.R
        rG = rColor.G
        rB = rColor.B
        ' Transparent, number 126, is the only entry whose A comes out 0.
        rA = rColor.A
    End Sub

End Module

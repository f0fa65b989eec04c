Imports System.Windows

Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl

    '==============================================  自定义 	====================================================

    Dim ZDYap1 As String    '标记aps
    ''' <summary>
    ''' ZDYap1 to ZDYap50 hold one value per slot, and the number after ZDYap is the slot number. A
    ''' Dim field in a class is Private, so only this class reads or writes them. Until assigned,
    ''' each holds Nothing. VB's = treats Nothing as equal to "", but calling a member such as
    ''' Length on an unset field throws.
    ''' </summary>
    Dim ZDYap2 As String
    Dim ZDYap3 As String
    Dim ZDYap4 As String
    Dim ZDYap5 As String
    Dim ZDYap6 As String
    Dim ZDYap7 As String
    Dim ZDYap8 As String
    Dim ZDYap9 As String
    Dim ZDYap10 As String
    Dim ZDYap11 As String
    Dim ZDYap12 As String
    Dim ZDYap13 As String
    Dim ZDYap14 As String
    Dim ZDYap15 As String
    Dim ZDYap16 As String
    Dim ZDYap17 As String
    Dim ZDYap18 As String
    Dim ZDYap19 As String
    Dim ZDYap20 As String
    Dim ZDYap21 As String
    Dim ZDYap22 As String
    Dim ZDYap23 As String
    Dim ZDYap24 As String
    Dim ZDYap25 As String
    Dim ZDYap26 As String
    Dim ZDYap27 As String
    Dim ZDYap28 As String
    Dim ZDYap29 As String
    Dim ZDYap30 As String
    Dim ZDYap31 As String
    Dim ZDYap32 As String
    Dim ZDYap33 As String
    Dim ZDYap34 As String
    Dim ZDYap35 As String
    Dim ZDYap36 As String
    Dim ZDYap37 As String
    Dim ZDYap38 As String
    Dim ZDYap39 As String
    Dim ZDYap40 As String
    Dim ZDYap41 As String
    Dim ZDYap42 As String
    Dim ZDYap43 As String
    Dim ZDYap44 As String
    Dim ZDYap45 As String
    Dim ZDYap46 As String
    Dim ZDYap47 As String
    Dim ZDYap48 As String
    Dim ZDYap49 As String
    Dim ZDYap50 As String

    ''' <summary>
    ''' This is the second mark set, one per slot. ZDYapN_2 belongs to the same slot as ZDYapN. The
    ''' underscore matters: ZDYap1_2 is slot 1's second mark, while ZDYap12 is slot 12's first mark.
    ''' Like the first set, every field is Nothing until assigned.
    ''' </summary>
    Dim ZDYap1_2 As String
    Dim ZDYap2_2 As String
    Dim ZDYap3_2 As String
    Dim ZDYap4_2 As String
    Dim ZDYap5_2 As String
    Dim ZDYap6_2 As String
    Dim ZDYap7_2 As String
    Dim ZDYap8_2 As String
    Dim ZDYap9_2 As String
    Dim ZDYap10_2 As String
    Dim ZDYap11_2 As String
    Dim ZDYap12_2 As String
    Dim ZDYap13_2 As String
    Dim ZDYap14_2 As String
    Dim ZDYap15_2 As String
    Dim ZDYap16_2 As String
    Dim ZDYap17_2 As String
    Dim ZDYap18_2 As String
    Dim ZDYap19_2 As String
    Dim ZDYap20_2 As String
    Dim ZDYap21_2 As String
    Dim ZDYap22_2 As String
    Dim ZDYap23_2 As String
    Dim ZDYap24_2 As String
    Dim ZDYap25_2 As String
    Dim ZDYap26_2 As String
    Dim ZDYap27_2 As String
    Dim ZDYap28_2 As String
    Dim ZDYap29_2 As String
    Dim ZDYap30_2 As String
    Dim ZDYap31_2 As String
    Dim ZDYap32_2 As String
    Dim ZDYap33_2 As String
    Dim ZDYap34_2 As String
    Dim ZDYap35_2 As String
    Dim ZDYap36_2 As String
    Dim ZDYap37_2 As String
    Dim ZDYap38_2 As String
    Dim ZDYap39_2 As String
    Dim ZDYap40_2 As String
    Dim ZDYap41_2 As String
    Dim ZDYap42_2 As String
    Dim ZDYap43_2 As String
    Dim ZDYap44_2 As String
    Dim ZDYap45_2 As String
    Dim ZDYap46_2 As String
    Dim ZDYap47_2 As String
    Dim ZDYap48_2 As String
    Dim ZDYap49_2 As String
    Dim ZDYap50_2 As String

    ''' <summary>
    ''' ZDYmz1 to ZDYmz50 are the per-slot names, keyed by the same slot number as ZDYapN and
    ''' ZDYapN_2. Renumbering one set without the others would pair a slot's name with another
    ''' slot's marks.
    ''' </summary>
    Dim ZDYmz1 As String    '  名字aps
    Dim ZDYmz2 As String
    Dim ZDYmz3 As String
    Dim ZDYmz4 As String
    Dim ZDYmz5 As String
    Dim ZDYmz6 As String
    Dim ZDYmz7 As String
    Dim ZDYmz8 As String
    Dim ZDYmz9 As String
    Dim ZDYmz10 As String
    Dim ZDYmz11 As String
    Dim ZDYmz12 As String
    Dim ZDYmz13 As String
    Dim ZDYmz14 As String
    Dim ZDYmz15 As String
    Dim ZDYmz16 As String
    Dim ZDYmz17 As String
    Dim ZDYmz18 As String
    Dim ZDYmz19 As String
    Dim ZDYmz20 As String
    Dim ZDYmz21 As String
    Dim ZDYmz22 As String
    Dim ZDYmz23 As String
    Dim ZDYmz24 As String
    Dim ZDYmz25 As String
    Dim ZDYmz26 As String
    Dim ZDYmz27 As String
    Dim ZDYmz28 As String
    Dim ZDYmz29 As String
    Dim ZDYmz30 As String
    Dim ZDYmz31 As String
    Dim ZDYmz32 As String
    Dim ZDYmz33 As String
    Dim ZDYmz34 As String
    Dim ZDYmz35 As String
    Dim ZDYmz36 As String
    Dim ZDYmz37 As String
    Dim ZDYmz38 As String
    Dim ZDYmz39 As String
    Dim ZDYmz40 As String
    Dim ZDYmz41 As String
    Dim ZDYmz42 As String
    Dim ZDYmz43 As String
    Dim ZDYmz44 As String
    Dim ZDYmz45 As String
    Dim ZDYmz46 As String
    Dim ZDYmz47 As String
    Dim ZDYmz48 As String
    Dim ZDYmz49 As String
    Dim ZDYmz50 As String

    ''' <summary>
    ''' ZDY_BO1 to ZDY_BO50 are the per-slot on/off flags. A Boolean field starts False, so every
    ''' slot starts off until code sets its flag.
    ''' </summary>
    Dim ZDY_BO1 As Boolean  '标记aps bool
    Dim ZDY_BO2 As Boolean
    Dim ZDY_BO3 As Boolean
    Dim ZDY_BO4 As Boolean
    Dim ZDY_BO5 As Boolean
    Dim ZDY_BO6 As Boolean
    Dim ZDY_BO7 As Boolean
    Dim ZDY_BO8 As Boolean
    Dim ZDY_BO9 As Boolean
    Dim ZDY_BO10 As Boolean
    Dim ZDY_BO11 As Boolean
    Dim ZDY_BO12 As Boolean
    Dim ZDY_BO13 As Boolean
    Dim ZDY_BO14 As Boolean
    Dim ZDY_BO15 As Boolean
    Dim ZDY_BO16 As Boolean
    Dim ZDY_BO17 As Boolean
    Dim ZDY_BO18 As Boolean
    Dim ZDY_BO19 As Boolean
    Dim ZDY_BO20 As Boolean
    Dim ZDY_BO21 As Boolean
    Dim ZDY_BO22 As Boolean
    Dim ZDY_BO23 As Boolean
    Dim ZDY_BO24 As Boolean
    Dim ZDY_BO25 As Boolean
    Dim ZDY_BO26 As Boolean
    Dim ZDY_BO27 As Boolean
    Dim ZDY_BO28 As Boolean
    Dim ZDY_BO29 As Boolean
    Dim ZDY_BO30 As Boolean
    Dim ZDY_BO31 As Boolean
    Dim ZDY_BO32 As Boolean
    Dim ZDY_BO33 As Boolean
    Dim ZDY_BO34 As Boolean
    Dim ZDY_BO35 As Boolean
    Dim ZDY_BO36 As Boolean
    Dim ZDY_BO37 As Boolean
    Dim ZDY_BO38 As Boolean
    Dim ZDY_BO39 As Boolean
    Dim ZDY_BO40 As Boolean
    Dim ZDY_BO41 As Boolean
    Dim ZDY_BO42 As Boolean
    Dim ZDY_BO43 As Boolean
    Dim ZDY_BO44 As Boolean
    Dim ZDY_BO45 As Boolean
    Dim ZDY_BO46 As Boolean
    Dim ZDY_BO47 As Boolean
    Dim ZDY_BO48 As Boolean
    Dim ZDY_BO49 As Boolean
    Dim ZDY_BO50 As Boolean


    ''' <summary>
    ''' ZDY_ZDYZ1 and ZDY_ZDYap hold the one current custom choice for the whole control, not a
    ''' per-slot value. ZDY_ZDYap carries no slot number and is a separate field from the ZDYapN
    ''' set. Both are Nothing until a choice is stored.
    ''' </summary>
    Dim ZDY_ZDYZ1 As String  ' 自定义choose 1
    Dim ZDY_ZDYap As String '自定义choose aps
    ''' <summary>
    ''' Bo_ZDY is a single flag for the whole control and starts False.
    ''' </summary>
    Dim Bo_ZDY As Boolean

    Friend WithEvents BT_Z5 As Controls.Button
    Friend WithEvents TB_ZM5 As Controls.TextBox
    Friend WithEvents LB_ZM5 As Controls.Label
    Friend WithEvents TB_ZL5 As Controls.TextBox
    Friend WithEvents IM_ZDY5 As Controls.Image
    Friend WithEvents LB_ZL5 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy4 As Controls.Grid
    Friend WithEvents BT_Z6 As Controls.Button
    Friend WithEvents TB_ZM6 As Controls.TextBox
    Friend WithEvents LB_ZM6 As Controls.Label
    Friend WithEvents TB_ZL6 As Controls.TextBox
    Friend WithEvents IM_ZDY6 As Controls.Image
    Friend WithEvents LB_ZL6 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy5 As Controls.Grid
    Friend WithEvents BT_Z7 As Controls.Button
    Friend WithEvents TB_ZM7 As Controls.TextBox
    Friend WithEvents LB_ZM7 As Controls.Label
    Friend WithEvents TB_ZL7 As Controls.TextBox
    Friend WithEvents IM_ZDY7 As Controls.Image
    Friend WithEvents LB_ZL7 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy6 As Controls.Grid
    Friend WithEvents BT_Z8 As Controls.Button
    Friend WithEvents TB_ZM8 As Controls.TextBox
    Friend WithEvents LB_ZM8 As Controls.Label
    Friend WithEvents TB_ZL8 As Controls.TextBox
    Friend WithEvents IM_ZDY8 As Controls.Image
    Friend WithEvents LB_ZL8 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy7 As Controls.Grid
    Friend WithEvents BT_Z9 As Controls.Button
    Friend WithEvents TB_ZM9 As Controls.TextBox
    Friend WithEvents LB_ZM9 As Controls.Label
    Friend WithEvents TB_ZL9 As Controls.TextBox
    Friend WithEvents IM_ZDY9 As Controls.Image
    Friend WithEvents LB_ZL9 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy8 As Controls.Grid
    Friend WithEvents BT_Z10 As Controls.Button
    Friend WithEvents TB_ZM10 As Controls.TextBox
    Friend WithEvents LB_ZM10 As Controls.Label
    Friend WithEvents TB_ZL10 As Controls.TextBox
    Friend WithEvents IM_ZDY10 As Controls.Image
    Friend WithEvents LB_ZL10 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy9 As Controls.Grid
    Friend WithEvents BT_Z11 As Controls.Button
    Friend WithEvents TB_ZM11 As Controls.TextBox
    Friend WithEvents LB_ZM11 As Controls.Label
    Friend WithEvents TB_ZL11 As Controls.TextBox
    Friend WithEvents IM_ZDY11 As Controls.Image
    Friend WithEvents LB_ZL11 As Controls.Label
    ''' <summary>
    ''' Gr_ZDY1_Copy10 is slot 12's grid, not slot 10's or 11's: 10 + 2 = 12.
    ''' </summary>
    Friend WithEvents Gr_ZDY1_Copy10 As Controls.Grid
    Friend WithEvents BT_Z12 As Controls.Button
    Friend WithEvents TB_ZM12 As Controls.TextBox
    Friend WithEvents LB_ZM12 As Controls.Label
    Friend WithEvents TB_ZL12 As Controls.TextBox
    Friend WithEvents IM_ZDY12 As Controls.Image
    Friend WithEvents LB_ZL12 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy11 As Controls.Grid
    Friend WithEvents BT_Z13 As Controls.Button
    Friend WithEvents TB_ZM13 As Controls.TextBox
    Friend WithEvents LB_ZM13 As Controls.Label
    Friend WithEvents TB_ZL13 As Controls.TextBox
    Friend WithEvents IM_ZDY13 As Controls.Image
    Friend WithEvents LB_ZL13 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy12 As Controls.Grid
    Friend WithEvents BT_Z14 As Controls.Button
    Friend WithEvents TB_ZM14 As Controls.TextBox
    Friend WithEvents LB_ZM14 As Controls.Label
    Friend WithEvents TB_ZL14 As Controls.TextBox
    Friend WithEvents IM_ZDY14 As Controls.Image
    Friend WithEvents LB_ZL14 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy13 As Controls.Grid
    Friend WithEvents BT_Z15 As Controls.Button
    Friend WithEvents TB_ZM15 As Controls.TextBox
    Friend WithEvents LB_ZM15 As Controls.Label
    Friend WithEvents TB_ZL15 As Controls.TextBox
    Friend WithEvents IM_ZDY15 As Controls.Image
    Friend WithEvents LB_ZL15 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy14 As Controls.Grid
    Friend WithEvents BT_Z16 As Controls.Button
    Friend WithEvents TB_ZM16 As Controls.TextBox
    Friend WithEvents LB_ZM16 As Controls.Label
    Friend WithEvents TB_ZL16 As Controls.TextBox
    Friend WithEvents IM_ZDY16 As Controls.Image
    Friend WithEvents LB_ZL16 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy15 As Controls.Grid
    Friend WithEvents BT_Z17 As Controls.Button
    Friend WithEvents TB_ZM17 As Controls.TextBox
    Friend WithEvents LB_ZM17 As Controls.Label
    Friend WithEvents TB_ZL17 As Controls.TextBox
    Friend WithEvents IM_ZDY17 As Controls.Image
    Friend WithEvents LB_ZL17 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy16 As Controls.Grid
    Friend WithEvents BT_Z18 As Controls.Button
    Friend WithEvents TB_ZM18 As Controls.TextBox
    Friend WithEvents LB_ZM18 As Controls.Label
    Friend WithEvents TB_ZL18 As Controls.TextBox
    Friend WithEvents IM_ZDY18 As Controls.Image
    Friend WithEvents LB_ZL18 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy17 As Controls.Grid
    Friend WithEvents BT_Z19 As Controls.Button
    Friend WithEvents TB_ZM19 As Controls.TextBox
    Friend WithEvents LB_ZM19 As Controls.Label
    Friend WithEvents TB_ZL19 As Controls.TextBox
    Friend WithEvents IM_ZDY19 As Controls.Image
    Friend WithEvents LB_ZL19 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy18 As Controls.Grid
    Friend WithEvents BT_Z20 As Controls.Button
    Friend WithEvents TB_ZM20 As Controls.TextBox
    Friend WithEvents LB_ZM20 As Controls.Label
    Friend WithEvents TB_ZL20 As Controls.TextBox
    Friend WithEvents IM_ZDY20 As Controls.Image
    Friend WithEvents LB_ZL20 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy19 As Controls.Grid
    Friend WithEvents BT_Z21 As Controls.Button
    Friend WithEvents TB_ZM21 As Controls.TextBox
    Friend WithEvents LB_ZM21 As Controls.Label
    Friend WithEvents TB_ZL21 As Controls.TextBox
    Friend WithEvents IM_ZDY21 As Controls.Image
    Friend WithEvents LB_ZL21 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy20 As Controls.Grid
    Friend WithEvents BT_Z22 As Controls.Button
    Friend WithEvents TB_ZM22 As Controls.TextBox
    Friend WithEvents LB_ZM22 As Controls.Label
    Friend WithEvents TB_ZL22 As Controls.TextBox
    Friend WithEvents IM_ZDY22 As Controls.Image
    Friend WithEvents LB_ZL22 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy21 As Controls.Grid
    Friend WithEvents BT_Z23 As Controls.Button
    Friend WithEvents TB_ZM23 As Controls.TextBox
    Friend WithEvents LB_ZM23 As Controls.Label
    Friend WithEvents TB_ZL23 As Controls.TextBox
    Friend WithEvents IM_ZDY23 As Controls.Image
    Friend WithEvents LB_ZL23 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy22 As Controls.Grid
    Friend WithEvents BT_Z24 As Controls.Button
    Friend WithEvents TB_ZM24 As Controls.TextBox
    Friend WithEvents LB_ZM24 As Controls.Label
    Friend WithEvents TB_ZL24 As Controls.TextBox
    Friend WithEvents IM_ZDY24 As Controls.Image
    Friend WithEvents LB_ZL24 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy23 As Controls.Grid
    Friend WithEvents BT_Z25 As Controls.Button
    Friend WithEvents TB_ZM25 As Controls.TextBox
    Friend WithEvents LB_ZM25 As Controls.Label
    Friend WithEvents TB_ZL25 As Controls.TextBox
    Friend WithEvents IM_ZDY25 As Controls.Image
    Friend WithEvents LB_ZL25 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy24 As Controls.Grid
    Friend WithEvents BT_Z26 As Controls.Button
    Friend WithEvents TB_ZM26 As Controls.TextBox
    Friend WithEvents LB_ZM26 As Controls.Label
    Friend WithEvents TB_ZL26 As Controls.TextBox
    Friend WithEvents IM_ZDY26 As Controls.Image
    Friend WithEvents LB_ZL26 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy25 As Controls.Grid
    Friend WithEvents BT_Z27 As Controls.Button
    Friend WithEvents TB_ZM27 As Controls.TextBox
    Friend WithEvents LB_ZM27 As Controls.Label
    Friend WithEvents TB_ZL27 As Controls.TextBox
    Friend WithEvents IM_ZDY27 As Controls.Image
    Friend WithEvents LB_ZL27 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy26 As Controls.Grid
    Friend WithEvents BT_Z28 As Controls.Button
    Friend WithEvents TB_ZM28 As Controls.TextBox
    Friend WithEvents LB_ZM28 As Controls.Label
    Friend WithEvents TB_ZL28 As Controls.TextBox
    Friend WithEvents IM_ZDY28 As Controls.Image
    Friend WithEvents LB_ZL28 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy27 As Controls.Grid
    Friend WithEvents BT_Z29 As Controls.Button
    Friend WithEvents TB_ZM29 As Controls.TextBox
    Friend WithEvents LB_ZM29 As Controls.Label
    Friend WithEvents TB_ZL29 As Controls.TextBox
    Friend WithEvents IM_ZDY29 As Controls.Image
    Friend WithEvents LB_ZL29 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy28 As Controls.Grid
    Friend WithEvents BT_Z30 As Controls.Button
    Friend WithEvents TB_ZM30 As Controls.TextBox
    Friend WithEvents LB_ZM30 As Controls.Label
    Friend WithEvents TB_ZL30 As Controls.TextBox
    Friend WithEvents IM_ZDY30 As Controls.Image
    Friend WithEvents LB_ZL30 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy29 As Controls.Grid
    Friend WithEvents BT_Z31 As Controls.Button
    Friend WithEvents TB_ZM31 As Controls.TextBox
    Friend WithEvents LB_ZM31 As Controls.Label
    Friend WithEvents TB_ZL31 As Controls.TextBox
    Friend WithEvents IM_ZDY31 As Controls.Image
    Friend WithEvents LB_ZL31 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy30 As Controls.Grid
    Friend WithEvents BT_Z32 As Controls.Button
    Friend WithEvents TB_ZM32 As Controls.TextBox
    Friend WithEvents LB_ZM32 As Controls.Label
    Friend WithEvents TB_ZL32 As Controls.TextBox
    Friend WithEvents IM_ZDY32 As Controls.Image
    Friend WithEvents LB_ZL32 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy31 As Controls.Grid
    Friend WithEvents BT_Z33 As Controls.Button
    Friend WithEvents TB_ZM33 As Controls.TextBox
    Friend WithEvents LB_ZM33 As Controls.Label
    Friend WithEvents TB_ZL33 As Controls.TextBox
    Friend WithEvents IM_ZDY33 As Controls.Image
    Friend WithEvents LB_ZL33 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy32 As Controls.Grid
    Friend WithEvents BT_Z34 As Controls.Button
    Friend WithEvents TB_ZM34 As Controls.TextBox
    Friend WithEvents LB_ZM34 As Controls.Label
    Friend WithEvents TB_ZL34 As Controls.TextBox
    Friend WithEvents IM_ZDY34 As Controls.Image
    Friend WithEvents LB_ZL34 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy33 As Controls.Grid
    Friend WithEvents BT_Z35 As Controls.Button
    Friend WithEvents TB_ZM35 As Controls.TextBox
    Friend WithEvents LB_ZM35 As Controls.Label
    Friend WithEvents TB_ZL35 As Controls.TextBox
    Friend WithEvents IM_ZDY35 As Controls.Image
    Friend WithEvents LB_ZL35 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy34 As Controls.Grid
    Friend WithEvents BT_Z36 As Controls.Button
    Friend WithEvents TB_ZM36 As Controls.TextBox
    Friend WithEvents LB_ZM36 As Controls.Label
    Friend WithEvents TB_ZL36 As Controls.TextBox
    Friend WithEvents IM_ZDY36 As Controls.Image
    Friend WithEvents LB_ZL36 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy35 As Controls.Grid
    Friend WithEvents BT_Z37 As Controls.Button
    Friend WithEvents TB_ZM37 As Controls.TextBox
    Friend WithEvents LB_ZM37 As Controls.Label
    Friend WithEvents TB_ZL37 As Controls.TextBox
    Friend WithEvents IM_ZDY37 As Controls.Image
    Friend WithEvents LB_ZL37 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy36 As Controls.Grid
    Friend WithEvents BT_Z38 As Controls.Button
    Friend WithEvents TB_ZM38 As Controls.TextBox
    Friend WithEvents LB_ZM38 As Controls.Label
    Friend WithEvents TB_ZL38 As Controls.TextBox
    Friend WithEvents IM_ZDY38 As Controls.Image
    Friend WithEvents LB_ZL38 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy37 As Controls.Grid
    Friend WithEvents BT_Z39 As Controls.Button
    Friend WithEvents TB_ZM39 As Controls.TextBox
    Friend WithEvents LB_ZM39 As Controls.Label
    Friend WithEvents TB_ZL39 As Controls.TextBox
    Friend WithEvents IM_ZDY39 As Controls.Image
    Friend WithEvents LB_ZL39 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy38 As Controls.Grid
    Friend WithEvents BT_Z40 As Controls.Button
    Friend WithEvents TB_ZM40 As Controls.TextBox
    Friend WithEvents LB_ZM40 As Controls.Label
    Friend WithEvents TB_ZL40 As Controls.TextBox
    Friend WithEvents IM_ZDY40 As Controls.Image
    Friend WithEvents LB_ZL40 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy39 As Controls.Grid
    Friend WithEvents BT_Z41 As Controls.Button
    Friend WithEvents TB_ZM41 As Controls.TextBox
    Friend WithEvents LB_ZM41 As Controls.Label
    Friend WithEvents TB_ZL41 As Controls.TextBox
    Friend WithEvents IM_ZDY41 As Controls.Image
    Friend WithEvents LB_ZL41 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy40 As Controls.Grid
    Friend WithEvents BT_Z42 As Controls.Button
    Friend WithEvents TB_ZM42 As Controls.TextBox
    Friend WithEvents LB_ZM42 As Controls.Label
    Friend WithEvents TB_ZL42 As Controls.TextBox
    Friend WithEvents IM_ZDY42 As Controls.Image
    Friend WithEvents LB_ZL42 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy41 As Controls.Grid
    Friend WithEvents BT_Z43 As Controls.Button
    Friend WithEvents TB_ZM43 As Controls.TextBox
    Friend WithEvents LB_ZM43 As Controls.Label
    Friend WithEvents TB_ZL43 As Controls.TextBox
    Friend WithEvents IM_ZDY43 As Controls.Image
    Friend WithEvents LB_ZL43 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy42 As Controls.Grid
    Friend WithEvents BT_Z44 As Controls.Button
    Friend WithEvents TB_ZM44 As Controls.TextBox
    Friend WithEvents LB_ZM44 As Controls.Label
    Friend WithEvents TB_ZL44 As Controls.TextBox
    Friend WithEvents IM_ZDY44 As Controls.Image
    Friend WithEvents LB_ZL44 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy43 As Controls.Grid
    Friend WithEvents BT_Z45 As Controls.Button
    Friend WithEvents TB_ZM45 As Controls.TextBox
    Friend WithEvents LB_ZM45 As Controls.Label
    Friend WithEvents TB_ZL45 As Controls.TextBox
    Friend WithEvents IM_ZDY45 As Controls.Image
    Friend WithEvents LB_ZL45 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy44 As Controls.Grid
    Friend WithEvents BT_Z46 As Controls.Button
    Friend WithEvents TB_ZM46 As Controls.TextBox
    Friend WithEvents LB_ZM46 As Controls.Label
    Friend WithEvents TB_ZL46 As Controls.TextBox
    Friend WithEvents IM_ZDY46 As Controls.Image
    Friend WithEvents LB_ZL46 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy45 As Controls.Grid
    Friend WithEvents BT_Z47 As Controls.Button
    Friend WithEvents TB_ZM47 As Controls.TextBox
    Friend WithEvents LB_ZM47 As Controls.Label
    Friend WithEvents TB_ZL47 As Controls.TextBox
    Friend WithEvents IM_ZDY47 As Controls.Image
    Friend WithEvents LB_ZL47 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy46 As Controls.Grid
    Friend WithEvents BT_Z48 As Controls.Button
    Friend WithEvents TB_ZM48 As Controls.TextBox
    Friend WithEvents LB_ZM48 As Controls.Label
    Friend WithEvents TB_ZL48 As Controls.TextBox
    Friend WithEvents IM_ZDY48 As Controls.Image
    Friend WithEvents LB_ZL48 As Controls.Label
    Friend WithEvents Gr_ZDY1_Copy47 As Controls.Grid
    Friend WithEvents BT_Z49 As Controls.Button
    Friend WithEvents TB_ZM49 As Controls.TextBox
    Friend WithEvents LB_ZM49 As Controls.Label
    Friend WithEvents TB_ZL49 As Controls.TextBox
    Friend WithEvents IM_ZDY49 As Controls.Image
    Friend WithEvents LB_ZL49 As Controls.Label
    ''' <summary>
    ''' Gr_ZDY1_Copy48 is slot 50's grid: 48 + 2 = 50. It is the last grid, so slot 50 pairs with
    ''' suffix 48.
    ''' </summary>
    Friend WithEvents Gr_ZDY1_Copy48 As Controls.Grid
    Friend WithEvents BT_Z50 As Controls.Button
    Friend WithEvents TB_ZM50 As Controls.TextBox
    Friend WithEvents LB_ZM50 As Controls.Label
    Friend WithEvents TB_ZL50 As Controls.TextBox
    Friend WithEvents IM_ZDY50 As Controls.Image
    Friend WithEvents LB_ZL50 As Controls.Label

End Class

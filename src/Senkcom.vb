' Module-wide state, constants and native declarations shared by the rest of the program, plus the
' routines that load it. Init_rtn runs first: it reads and seeds registry settings, works out
' trial status and the elapsed-day count, and builds the shared Font objects. The Read_* routines
' copy database tables from the sqlDb slots into 1-based module arrays; Read_Head_Rtn must run
' before Read_Body_Rtn, which relies on Head_Max and NOW_POPNo. data_to_Table fills typLine3 with
' roll records. Paint11_Ritu then sets the scale, and Paint12_Moji draws the record at ww_ListNow
' into the BodyTbl frames, calling Paint12_DotSet for each frame to size the font. Many routines
' share the module-level counters i, j and k.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.IO
Imports MDBDB
Imports System.Drawing.Printing
Module Senkcom


    'バージョンNo設定・変更
    Public Const C_Version As String = "2.01(2239)"

    ''' <summary>
    ''' Init_rtn sets this to "No" only when the stored "Width" setting equals its registration
    ''' code, and to SW_YesNo otherwise; trial checks elsewhere compare it with SW_YesNo.
    ''' </summary>
    Public SW_Otameshi As String
    Public Const SW_YesNo As String = "Yes"

    'メッセージ定義
    Public Const MSG_Sample As String = "この機能は試用できません"


    'レジストリキー定義
    Public REG_KEY As String

    Public Sw_Test As Integer   '221216
    ''' <summary>
    ''' Start date as a yyyyMMdd number. Init_rtn reads it from the "Date1" setting, or replaces it
    ''' with a fixed early date when the stored index does not match.
    ''' </summary>
    Public SV_DATE1 As Long '260210
    ''' <summary>
    ''' Raw "Date1" string as read from the registry; on first run it is today's date.
    ''' </summary>
    Public SV_DATE1S As String '240103
    ''' <summary>
    ''' Input to Check_Date_Rtn. It is expected to hold eight digits, because that routine reads
    ''' characters counting back from position 8.
    ''' </summary>
    Public SV_DATE1B As String '240607
    ''' <summary>
    ''' Output of Check_Date_Rtn: one table character per input digit. Init_rtn compares it with the
    ''' two stored index copies.
    ''' </summary>
    Public SV_DATE1C As String '240607
    ''' <summary>
    ''' Today as a yyyyMMdd number, built in Init_rtn from Now.
    ''' </summary>
    Public SV_DATE2 As Long '260210
    ''' <summary>
    ''' Whole days from SV_DATE1 to SV_DATE2. Init_rtn overrides it with 33 when the second registry
    ''' index copy disagrees.
    ''' </summary>
    Public SV_DATE3 As Long '240510

    ''' <summary>
    ''' SV_MOJI1 is the input to Check_Date2_Rtn and SV_MOJI2 its digit-string output.
    ''' </summary>
    Public SV_MOJI1 As String '240119
    Public SV_MOJI2 As String '240119
    '
    '画面関係定義
    Public FRM As Form

    '拡張子
    Public Const xlExcel8 As Integer = 56
    Public Const C_FRM_HEIGHT1 As Integer = 756
    Public Const C_FRM_WIDTH1 As Integer = 1034
    Public Const C_FRM_HEIGHT2 As Integer = 996
    Public Const C_FRM_WIDTH2 As Integer = 1280

    Public Const C_Hyo_PriceCard As Integer = 14
    'プログレスバー用
    Public C_TRE_SA As Integer
    'Excel定数
    Public Const xlContinuous As Integer = 1
    Public Const xlEdgeLeft As Integer = 7
    Public Const xlEdgeTop As Integer = 8
    Public Const xlEdgeBottom As Integer = 9
    Public Const xlEdgeRight As Integer = 10
    'Excel文字位置
    Public Const xlHAlignCenter As Integer = -4108
    Public Const xlDot As Integer = -4118
    Public Const xlHAlignLeft As Integer = -4131
    Public Const xlHAlignRight As Integer = -4152
    Public Const xlVAlignTop As Integer = -4160

    'データベースファイル名
    '--データベース関係
    Public DB_File_Name As String     '221123
    Public DB_File_Name_Nm As String   '221218
    ''' <summary>
    ''' Four database slots. In this module, slot 0 serves the roll (選挙台帳) and district queries, and
    ''' slot 1 serves the header, body, paper and label tables.
    ''' </summary>
    Public sqlDb(3) As MDBDB.MDBDB
    Public sqlCmd As Mono.Data.Sqlite.SqliteCommand
    ''' <summary>
    ''' Reusable DataSets. datSet1 holds the roll, datSet2 the districts, datSet4 the headers,
    ''' datSet5 the body rows, and datSet6 is reused for both paper and label rows. The loaders set
    ''' datSet4, datSet5 and datSet6 to Nothing after copying them.
    ''' </summary>
    Public datSet1 As DataSet
    Public datSet2 As DataSet
    Public datSet3 As DataSet
    Public datSet4 As DataSet
    Public datSet5 As DataSet
    Public datSet6 As DataSet
    Public datSet11 As DataSet
    Public strSQL As String
    '
    Public Dir1 As String
    '
    Public typLine() As MSLine
    ''' <summary>
    ''' typLine3 is filled by data_to_Table from index 1 up to typ_Max3. Index 0 is never written
    ''' there, and Paint12_Moji reads the element at ww_ListNow.
    ''' </summary>
    Public typLine1() As MSLine
    Public typLine2 As MSLine
    Public typLine3() As MSLine
    '231005
    Public typ_Max As Long
    Public typ_Max1 As Long
    Public typ_Max3 As Long
    ''' <summary>
    ''' One roll row as copied by data_to_Table. Text columns default to "" when null. Mark1 to
    ''' Mark5 become True for any nonzero column value. Adddate and Upddate are strings that hold
    ''' "0" when the column is null.
    ''' </summary>
    Public Structure MSLine
        Public blnUpd As Boolean    '保存対象
        Public intIndex As Integer
        Public Bango As Long
        Public Simei As String
        Public kana As String
        Public Tiku As Integer
        Public Post As String
        Public Add1 As String
        Public Add2 As String
        Public Tel As String
        Public Ktai As String
        Public Kazk1 As String
        Public Kazk2 As String
        Public Kazk3 As String
        Public Kazk4 As String
        Public Kazk5 As String
        Public Kazks As Integer
        Public Syok1 As String
        Public Syok2 As String
        Public Syok3 As String
        Public Grp1 As String
        Public Grp2 As String
        Public Grp3 As String
        Public Mail As String
        Public Syum As String
        Public Biko As String
        Public Mark1 As Boolean
        Public Mark2 As Boolean
        Public Mark3 As Boolean
        Public Mark4 As Boolean
        Public Mark5 As Boolean
        Public Adddate As String
        Public Upddate As String
    End Structure

    ''' <summary>
    ''' Tik_max is the number of districts loaded by Read_Tiku_Rtn. Tik_code and Tik_mei are
    ''' parallel 1-based arrays whose index 0 is unused.
    ''' </summary>
    Public Tik_max As Long
    Public Tik_now As Long
    Public Tik_code() As Integer
    Public Tik_mei() As String

    '
    ' ヘッダ関連定義
    Public Structure HeadTable
        Public Kbn As Long
        Public POPNo As Long
        Public Name As String
        Public Printer As String
        Public PaperSize As Long
        Public PaperTate As Long
        Public Hopper As Long
    End Structure
    ''' <summary>
    ''' Read_Head_Rtn fills HeadTbl from index 1 to Head_Max, setting only POPNo, Name, Printer and
    ''' PaperSize; the other fields keep their defaults.
    ''' </summary>
    Public HeadTbl() As HeadTable
    Public Head_Max As Long
    Public PatnTbl() As HeadTable
    Public Patn_Max As Long
    ''' <summary>
    ''' Indexed as BodyTbl(paper number, item number), with bounds 0..4 by 0..5. Body_Max_Y and
    ''' Body_Max_X in Init_rtn match these bounds, and Read_Body_Rtn writes directly at the row's
    ''' numbers.
    ''' </summary>
    Public BodyTbl(4, 5) As BodyTable
    Public WHeadTbl As HeadTable

    ''' <summary>
    ''' Init_rtn sets these to 4 and 5. Body_Max_X also bounds the frame loop in Paint12_Moji, so it
    ''' must not exceed BodyTbl's second dimension.
    ''' </summary>
    Public Body_Max_Y As Long
    Public Body_Max_X As Long
    '
    '
    ' 用紙マスタ関連定義
    Public Structure PaperTable
        Public Kbn As Long
        Public POPNo As Long
        Public Name As String
        Public Printer As String
        Public PaperSize As Long
        Public PaperTate As Long
        Public Hopper As Long
        Public MrgX As Single
        Public MrgY As Single
    End Structure
    ''' <summary>
    ''' Read_Paper_Rtn fills PaperTbl from index 1 to Paper_Max. Only the number, name, printer,
    ''' size and the two margin fields are set.
    ''' </summary>
    Public PaperTbl() As PaperTable
    Public Paper_Max As Long
    '
    '
    ' ラベルマスタ関連定義
    Public Structure SealTable
        Public Size As String
        Public Kbn As Long
    End Structure
    ''' <summary>
    ''' Read_Seal_Rtn fills SealTbl from index 1 to Seal_Max with each label's paper size text and
    ''' model number.
    ''' </summary>
    Public SealTbl() As SealTable
    Public Seal_Max As Long
    '
    Public Structure MdbREC
        Public Tenpo As String
        Public Uriba As String
        Public FileN As String
    End Structure
    Public MdbTbl() As MdbREC
    Public Mdb_max As Long
    '
    Public Structure PrinterTable
        Public PaperName As String
        Public PaperKind As String
        Public Width As Long
        Public Height As Long
    End Structure
    Public PrnTbl() As PrinterTable
    Public Prn_Max As Long
    '
    Public grph As System.Drawing.Graphics
    Public sw_Next_Item As Integer
    Public ww_SYORIYMD As Integer
    Public ww_Shape As Integer

    Public ww_BodyIX As Integer
    Public ww_BodyIX_SV As Integer
    Public ww_ItemNo As Integer
    Public ww_Left As Long
    Public ww_Top As Long
    Public ww_Width As Long
    Public ww_Height As Long
    '
    Public flgDown As Boolean   '現在、ドラッグ中≒マウスのボタンが押されている
    Public intDirection As Integer '//ドラッグする方向
    Public intCursor As Integer
    Public sw_Button As Integer
    Public Const intSplit As Integer = 4
    '
    '------------------------
    'Mdi
    Public Sw_Printer As Integer

    '---------------------------
    'MstList
    '   Grid表示関連
    Public ww_Word1 As String
    Public ww_Word2 As String
    ''' <summary>
    ''' Index into typLine3 of the record that Paint12_Moji and Paint12_DotSet draw. It must lie
    ''' between 1 and typ_Max3 for real data.
    ''' </summary>
    Public ww_ListNow As Integer
    Public ww_Grid_Bango As Long
    Public ww_Col_max As Integer
    '


    Public sngX As Single
    Public sngY As Single
    ''' <summary>
    ''' Read_Head_Rtn points these at the first header row. NOW_POPNo is used directly as the first
    ''' BodyTbl index, so it must stay within 0..4.
    ''' </summary>
    Public NOW_POPIX As Integer
    Public NOW_POPNo As Integer
    Public NOW_POPName As String
    Public FileName1 As String

    Public Const C_A_X As Integer = 380
    Public Const C_A_Y As Integer = 562
    Public Const C_B_X As Integer = 268
    Public Const C_B_Y As Integer = 584
    Public Const C_C_X As Integer = 235
    Public Const C_C_Y As Integer = 584
    Public Const C_D_X As Integer = 760
    Public Const C_D_Y As Integer = 562
    ''' <summary>
    ''' C_Suu, C_Suu1 and C_KanSuu are aligned character for character, 11 each. Moji_Tate replaces
    ''' position n of the first two with position n of C_KanSuu.
    ''' </summary>
    Public Const C_Suu As String = "１２３４５６７８９０－"
    Public Const C_Suu1 As String = "1234567890-"
    Public Const C_KanSuu As String = "一二三四五六七八九○ー"
    Public Const C_PA_X As Integer = 100
    Public Const C_PA_Y As Integer = 148
    Public Const C_PB_X As Integer = 120
    Public Const C_PB_Y As Integer = 235
    Public Const C_PC_X As Integer = 90
    Public Const C_PC_Y As Integer = 205
    Public Const C_PD_X As Integer = 200
    Public Const C_PD_Y As Integer = 148

    Public Const C_H1_L As Integer = 160
    Public Const C_H1_T As Integer = 54
    Public Const C_H1_W As Integer = 202
    Public Const C_H1_H As Integer = 25

    Public Const C_H2_L As Integer = 332
    Public Const C_H2_T As Integer = 120
    Public Const C_H2_W As Integer = 30
    Public Const C_H2_H As Integer = 369

    Public Const C_H3_L As Integer = 275
    Public Const C_H3_T As Integer = 209
    Public Const C_H3_W As Integer = 41
    Public Const C_H3_H As Integer = 279

    Public Const C_H4_L As Integer = 162
    Public Const C_H4_T As Integer = 138
    Public Const C_H4_W As Integer = 42
    Public Const C_H4_H As Integer = 328

    Public Const C_H5_L As Integer = 110
    Public Const C_H5_T As Integer = 307
    Public Const C_H5_W As Integer = 32
    Public Const C_H5_H As Integer = 159

    Public Sw_P_update As Integer

    Public Sw_Hani As Integer
    Public Sw_P_Sta As Long
    Public Sw_P_End As Long
    Public Sw_P_Mark As Long
    Public Sw_P_Tiku As Long
    ''' <summary>
    ''' Current frame rectangle in drawing units, written by Paint12_DotSet and by the screen branch
    ''' of Paint12_Moji. lab_ix is the frame number, 1 to Body_Max_X.
    ''' </summary>
    Public lab_left As Long
    Public lab_top As Long
    Public lab_width As Long
    Public lab_height As Long
    Public lab_ix As Long
    Public lab_suu As Long

    ''' <summary>
    ''' Text origin that Paint12_Moji computes from the lab_* frame for each item.
    ''' </summary>
    Public pLeft As Long
    Public pTop As Long
    Public pWidth As Long
    Public pHeight As Long
    Public ww_tategaki As Long
    ''' <summary>
    ''' Font size in points chosen by Paint12_DotSet and used at once by Paint12_Moji.
    ''' </summary>
    Public ww_dot As Single
    Public tate_ritu As Single
    Public ww_x As Long
    Public ww_y As Long
    ''' <summary>
    ''' Scale from stored frame coordinates to drawing units. Paint11_Ritu sets it, and it must run
    ''' before painting.
    ''' </summary>
    Public C_Pix As Single
    Public C_Piy As Single
    ''
    Public C_Left As Long
    Public C_Top As Long
    Public C_Top1 As Long
    Public C_Char_Left As Long
    Public C_Height As Long
    Public C_Font_Name As String
    Public C_Font_Name1 As String
    Public C_Font_Size As Object
    Public C_Font As String = "MS UI Gothic"
    Public C_Col_A As Long
    Public C_Col_B As Long
    Public C_Col_C As Long
    ''' <summary>
    ''' Init_rtn fills indexes 1 to 10; index 0 is left at 0.
    ''' </summary>
    Public C_Col_X(10) As Long

    Public Const C_Hyo_Max As Integer = 12
    Public Sw_ColWidth(33) As Integer
    Public C_Over As Long
    Public Sw_INV As Integer
    Public Sw_update As Integer
    Public Sw_Tiku_update As Integer
    Public Sw_Ritu As Integer
    Public Sw_Ritu_Reg As Integer
    Public Sw_New As Integer
    Public Sw_Csv As Integer

    Public Sw_Rc As Long
    ''' <summary>
    ''' Shared 2-pixel pens, created once when the module initialises.
    ''' </summary>
    Public penRed As Pen = New Pen(Color.Red, 2)
    Public penLime As Pen = New Pen(Color.Lime, 2)
    Public penYellow As Pen = New Pen(Color.Yellow, 2)
    Public penMagenta As Pen = New Pen(Color.Magenta, 2)


    Public Sw_Path As String
    'このマシンのパス区切りと、ホームの標準フォルダ 選挙n@vi
    Public ReadOnly C_Sep As String = IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' Default data folder: the user profile folder joined with a fixed folder name. It always ends
    ''' with C_Sep, so file names can be appended directly.
    ''' </summary>
    Public ReadOnly C_DataDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "選挙n@vi") & C_Sep
    Public Sw_Read As Integer
    Public Sw_Init As Integer
    Public Sw_Err_Msg As String
    Public Sw_Err As Integer
    '
    '
    Public Sw_Folder As Integer


    Public Sw_Head As Integer
    Public Sw_BackColor As Long

    Public Sw_Preview As Integer

    Public Sw_Bairitu As Integer

    Public Sw_Gyokan As Integer
    Public Sw_Gyokan1 As Integer
    Public Sw_Gyokan2 As Integer
    Public Sw_Jikai As Integer      '0=:起動時表示をする 1=:しない

    Public Sw_Kidou_Menu As Integer '0=:Menu画面 1=:明細画面

    Public Sw_Help As Integer       '0=導入１ヘルプ 1=導入２ヘルプ

    Public Sw_Help_No As Integer    '0=帳票印刷ヘルプ

    Public Sw_Drop As Integer

    Public Sw_Opt1 As Integer
    Public Sw_Opt2 As Integer
    Public Sw_Excel As Integer
    Public Sw_Hika_file As String

    Public Sw_Hikaku As Integer

    Public Sw_Hika_flag As Integer
    Public Sw_Slist As Integer

    Public Sw_Yohaku_L As Single
    Public Sw_Yohaku_R As Single
    Public Sw_Yohaku_U As Single
    Public Sw_Yohaku_D As Single
    ''' <summary>
    ''' Paint12_Moji multiplies these by 4 and adds the results to the text origin only in preview
    ''' mode (Sw_Preview = 1).
    ''' </summary>
    Public Sw_MrgX As Single
    Public Sw_MrgY As Single
    Public Sw_Autosize As Integer

    Public Sw_Tuku As String
    Public Sw_Seal As Integer
    Public Sw_Seal_kbn As Integer
    Public Sw_Row As Integer
    ''' <summary>
    ''' Sw_Ate1 = 1 adds the first family member with 様 to frame 5. Sw_Ate2 = 1 does the same, but
    ''' turns it into 御一同様 when a second family member exists.
    ''' </summary>
    Public Sw_Ate1 As Integer
    Public Sw_Ate2 As Integer

    Public SV_Path As String
    Public SV_PopPath As String
    ''' <summary>
    ''' ww_FontNum is an index into CC_Font, so it must be 0..10. Init_rtn defaults it to 1 (6 pt)
    ''' and ww_FontNum1 to 2.
    ''' </summary>
    Public ww_FontNum As Long
    Public ww_FontNum1 As Long
    Public ww_C_Left As Long
    Public ww_AutoSave As Long
    Public ww_AutoTimer As Long
    Public ww_TimerInt As Long
    Public Sw_Undo As Long
    Public Sw_Repaint As Long
    Public ww_Pitch As Single
    ''' <summary>
    ''' Created by Init_rtn from C_Font_Name. These stay Nothing if Init_rtn returns early at the
    ''' folder prompt.
    ''' </summary>
    Public fnt As Font
    Public fnt9 As Font
    Public fnt11 As Font
    Public fnt14 As Font
    Public fnt16 As Font
    Public fntX As Font
    Public ww_FontTbl() As String
    Public ww_Font_Max As Long
    Public ww_PrintTbl() As String
    Public ww_Print_Max As Long
    '帳票印刷の初期設定
    Public ww_Print_Def As Long
    ''' <summary>
    ''' Eleven single kana characters in fixed order, index 0 to 10.
    ''' </summary>
    Public ww_Kana() = {"ア", "カ", "サ", "タ", "ナ", "ハ", "マ", "ヤ", "ラ", "ワ", "ン"}
    ''' <summary>
    ''' Thirty widths, index 0 to 29, matching ww_Col_max = 29 set in Init_rtn.
    ''' </summary>
    Public ww_ColWidth() = {176, 30, 54, 302, 39, 78, 55, 39, 39, 39, 39, 39, 44, 50, 50, 50, 60, 49, 49, 49, 41, 33, 33, 47, 47, 47, 47, 47, _
                27, 35}
    Public Const CC_Font_Max As Integer = 10
    ''' <summary>
    ''' Eleven point sizes, index 0 to CC_Font_Max, filled in Init_rtn from 5 up to 20.
    ''' </summary>
    Public CC_Font(CC_Font_Max) As Integer
    Public ww_MdbTime As Long

    ''' <summary>
    ''' Returns objHenkan unchanged unless it is Nothing, DBNull, or trims to an empty string; in
    ''' those cases it returns strDef. With Option Strict Off, Trim turns a number into text, so 0
    ''' counts as present and is returned as 0.
    ''' </summary>
    Public Function ToObj(ByVal objHenkan As Object, ByVal strDef As Object) As Object
        If IsNothing(objHenkan) = False Then
            If IsDBNull(objHenkan) = False Then
                If Trim(objHenkan) <> "" Then
                    Return objHenkan
                End If
            End If
        End If
        Return strDef
    End Function

    ''' <summary>
    ''' Same rule as ToObj; every loader in this module passes column values through it. For
    ''' example, DBNull with default 0 gives 0, "  " with default "" gives "", and " x" is returned
    ''' with its leading space intact.
    ''' </summary>
    Public Function CNull(ByVal objHenkan As Object, ByVal strDef As Object) As Object
        If IsNothing(objHenkan) = False Then
            If IsDBNull(objHenkan) = False Then
                If Trim(objHenkan) <> "" Then
                    Return objHenkan
                End If
            End If
        End If
        Return strDef
    End Function
    ''' <summary>
    ''' Puts the stack trace first and the exception message after a CRLF.
    ''' </summary>
    Public Function ErrorMessage(ByVal ex As Exception) As String
        Return ex.StackTrace & vbCrLf & ex.Message
    End Function

    Public rc As Long
    Public Buf As String
    Public MyTop As String
    Public MyLeft As String

    Public MyName As String
    Public MyKey As String
    Public MyPic As String
    Public My_Ritu As String
    Public MyUser As String
    Public MyPath(5) As String
    Public FileName2 As String
    Public FileNameX As String
    Public DataFile1 As String
    Public DataFile2 As String
    Public DataName As String

    Public NOW_FileName As String '240125
    Public NOW_FileNameM As String

    Public Const My_PgName As String = "TanaMgc"
    '
    '
    Public FileName_HLP As String
    Public FileName_NAVI As String
    Public FileName_PAT As String
    Public FileName_POP As String
    '--計画部用
    Public Plan_Code As String
    Public Plan_Name As String
    '--
    Public Plan_Date1 As String
    Public Plan_Date2 As String
    ''' <summary>
    ''' Shared loop counters. Csv_Henkan uses i, j and k; the Read_* routines use i; Paint12_DotSet
    ''' uses i and j; Moji_Tate uses i. A caller looping on one of these must not call a routine
    ''' that reuses it.
    ''' </summary>
    Public i As Long
    Public j As Long
    Public k As Long
    Public l As Long
    Public m As Long
    Public ii As Long
    Public jj As Long
    Public Tana_x_now As Integer
    Public Tana_y_now As Integer
    Public Tin_x_now As Integer
    Public Tin_y_now As Integer
    Public Tin_z_now As Integer
    Public sv_G_Left As Long   'フォームの位置
    Public sv_G_Top As Long    'フォームの位置
    Public sv_G_Width As Long  'フォームの幅
    Public sv_G_height As Long 'フォームの高さ
    Public MaxPageCount As Long

    ''' <summary>
    ''' Fields produced by Csv_Henkan at indexes 1 to 35. Index 0 is only ever reset to a single
    ''' space.
    ''' </summary>
    Public ON_text(35) As String

    Private Const HELP_TAB As Integer = 15

    Public Structure HDITEM
        Public mask As Long
        Public cxy As Long
        Public pszText As Long
        Public hbm As Long
        Public cchTextMax As Long
        Public fmt As Long
        Public lParam As Long
        Public iImage As Long
        Public iOrder As Long
    End Structure


    ''' <summary>
    ''' ANSI entry points of the Win32 INI-file profile functions, declared with VB Long (64-bit)
    ''' parameters.
    ''' </summary>
    Public Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" ( _
                                                ByVal lpApplicationName As String, _
                                                ByVal lpKeyName As String, _
                                                ByVal nDefault As Long, _
                                                ByVal lpFileName As String) As Long

    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" ( _
                                                ByVal lpApplicationName As String, _
                                                ByVal lpKeyName As String, _
                                                ByVal lpDefault As String, _
                                                ByVal lpReturnedString As String, _
                                                ByVal nSize As Long, _
                                                ByVal lpFileName As String) As Long

    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" ( _
                                                ByVal lpApplicationName As String, _
                                                ByVal lpKeyName As String, _
                                                ByVal lpString As String, _
                                                ByVal lpFileName As String) As Long
    Public Declare Function SetWindowPos Lib "user32" ( _
                                                ByVal hwnd As Long, _
                                                ByVal hWndInsertAfter As Long, _
                                                ByVal X As Long, _
                                                ByVal Y As Long, _
                                                ByVal cx As Long, _
                                                ByVal cy As Long, _
                                                ByVal wFlags As Long) As Long
    Public Declare Function ExitWindows Lib "user32" ( _
                                                ByVal dwReserved As Long, _
                                                    ByVal uReturnCode As Long) As Long
    Public Declare Function WinHelp Lib "user32" Alias "WinHelpA" ( _
                                                ByVal hwnd As Long, _
                                                ByVal lpHelpFile As String, _
                                                ByVal wCommand As Long, _
                                                ByVal dwData As Long) As Long
    Public Declare Function SendMessageAny Lib "user32" Alias "SendMessageA" ( _
                                                                        ByVal hwnd As Long, _
                                                                        ByVal wMsg As Long, _
                                                                        ByVal wParam As Long, _
                                                                        ByVal lParam As String) As Long
    Public Const HWND_BROADCAST As Integer = &HFFFF
    Public Const WM_WININICHANGE As Integer = &H1A
    Public Const WM_SETREDRAW As Integer = 11


    Public Declare Function MoveWindow Lib "user32" ( _
    ByVal hwnd As Long, _
    ByVal X As Long, ByVal Y As Long, _
    ByVal nWidth As Long, ByVal nHeight As Long, _
    ByVal bRepaint As Long) As Long

    Public Sub Sleep( _
    ByVal dwMilliseconds As Long)
        Threading.Thread.Sleep(CInt(dwMilliseconds))
    End Sub


    '定数
    Public Const CSIDL_DESKTOP As Integer = 0
    Public Const BIF_RETURNONLYFSDIRS As Integer = 1
    Public Const MAX_PATH As Integer = 260

    Public Structure BROWSEINFO
        Dim hwndOwner As Long
        Dim pIDLRoot As Long
        Dim pszDisplayName As Long
        Dim lpszTitle As Long
        Dim ulFlags As Long
        Dim lpfnCallback As Long
        Dim lParam As Long
        Dim iImage As Long
    End Structure

    Public Declare Function SavetoJPEG Lib "SaveJPG.DLL" ( _
            ByVal bmpf As String, _
            ByVal jpgf As String, _
            ByVal Value As Byte, _
            ByVal Prgrs As Boolean _
        ) As Integer

    'バーコードDLL

    Public Declare Function BarcodeDisplay Lib "ua_barcd.dll" ( _
              ByVal bar_buf As String, _
              ByVal X As Integer, _
              ByVal Y As Integer, _
              ByVal width As Integer, _
              ByVal Height As Integer, _
              ByVal haba As Integer, _
              ByVal HDC As Long _
            ) As Integer

    Public Declare Function GetBarcodeWidth Lib "ua_barcd.dll" ( _
              ByVal bar_buf As String, _
              ByVal haba As Integer, _
              ByVal HDC As Long _
            ) As Integer

    Public Declare Function BarcodeDisplay2 Lib "ua_barcd.dll" ( _
              ByVal bar_buf As String, _
              ByVal X As Integer, _
              ByVal Y As Integer, _
              ByVal bar_margin As Integer, _
              ByVal Height As Integer, _
              ByVal haba As Integer, _
              ByVal HDC As Long _
            ) As Integer

    Public Declare Function BarcodeCopy Lib "ua_barcd.dll" ( _
              ByVal bar_buf As String, _
              ByVal bar_margin As Integer, _
              ByVal Height As Integer, _
              ByVal haba As Integer, _
              ByVal HDC As Long _
            ) As Integer

    Public Declare Function BarcodeFileOut Lib "ua_barcd.dll" ( _
              ByVal bar_buf As String, _
              ByVal filename As String, _
              ByVal bar_margin As Integer, _
              ByVal Height As Integer, _
              ByVal haba As Integer, _
              ByVal HDC As Long _
            ) As Integer


    'キーコード定数
    Public Const KEY_LBUTTON = 1
    Public Const KEY_RBUTTON = 2
    Public Const KEY_CANCEL = 3
    Public Const KEY_MBUTTON = 4
    Public Const KEY_BACK = 8
    Public Const KEY_TAB = 9
    Public Const KEY_CLEAR = 12
    Public Const KEY_RETURN = 13
    Public Const KEY_SHIFT = 16
    Public Const KEY_CONTROL = 17
    Public Const KEY_MENU = 18
    Public Const KEY_PAUSE = 19
    Public Const KEY_CAPITAL = 20
    Public Const KEY_ESCAPE = 27
    Public Const KEY_SPACE = 32
    Public Const KEY_PRIOR = 33
    Public Const KEY_NEXT = 34
    Public Const KEY_END = 35
    Public Const KEY_HOME = 36
    Public Const KEY_LEFT = 37
    Public Const KEY_UP = 38
    Public Const KEY_RIGHT = 39
    Public Const KEY_DOWN = 40
    Public Const KEY_SELECT = 41
    Public Const KEY_PRINT = 42
    Public Const KEY_EXECUTE = 43
    Public Const KEY_SNAPSHOT = 44
    Public Const KEY_INSERT = 45
    Public Const KEY_DELETE = 46
    Public Const KEY_HELP = 47

    Public Const KEY_PF01 = 112
    Public Const KEY_PF02 = 113
    Public Const KEY_PF03 = 114
    Public Const KEY_PF04 = 115
    Public Const KEY_PF05 = 116
    Public Const KEY_PF06 = 117
    Public Const KEY_PF07 = 118
    Public Const KEY_PF08 = 119
    Public Const KEY_PF09 = 120
    Public Const KEY_PF10 = 121

    'MessageBoXの定数
    Public Const MB_OK = &H0
    Public Const MB_OKCANCEL = &H1
    Public Const MB_ABORTRETRYIGNORE = &H2
    Public Const MB_YESNOCANCEL = &H3
    Public Const MB_YESNO = &H4
    Public Const MB_RETRYCANCEL = &H5
    Public Const MB_ICONSTOP = &H10
    Public Const MB_ICONQUESTION = &H20
    Public Const MB_ICONEXCLAMATION = &H30
    Public Const MB_ICONINFORMATION = &H40
    Public Const MB_APPLMODAL = &H0
    Public Const MB_DEFBUTTON1 = &H0
    Public Const MB_DEFBUTTON2 = &H100
    Public Const MB_DEFBUTTON3 = &H200
    Public Const MB_SYSTEMMODAL = &H1000

    'MessageBoXの返り値Userの操作ボタン(メッセージボックスへの返り値)
    Public Const IDOK = 1        'OK ボタンがクリックされました。
    Public Const IDCANCEL = 2    'キャンセルボタンがクリックされました。
    Public Const IDABORT = 3     '中止ボタンがクリックされました。
    Public Const IDRETRY = 4     '再試行ボタンがクリックされました。
    Public Const IDIGNORE = 5    'メッセージは、無視されています。
    Public Const IDYES = 6       'はいボタンがクリックされました。
    Public Const IDNO = 7        'いいえボタンがクリックされました。

    Private Const DEFAULT_MARGIN As Integer = 220

    Public Const SB_LINEUP As Integer = 0
    Public Const SB_LINEDOWN As Integer = 1

    Public Declare Function SHBrowseForFolder Lib "shell32.dll" ( _
          ByVal lpBI As BROWSEINFO) As Long

    Public Declare Function SHGetPathFromIDList Lib "shell32.dll" ( _
          ByVal pidl As Long, _
          ByVal pszPath As String) As Long

    Public Declare Sub CoTaskMemFree Lib "ole32.dll" ( _
          ByVal pv As Long)

    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" ( _
       ByVal hwnd As Long, ByVal wMsg As Long, ByVal wParam As Long, ByVal _
       lParam As String) As Long

    '240602 
    Public Declare Function GetVersion Lib "kernel32" () As Long

    Public Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Long
        Dim dwMajorVersion As Long
        Dim dwMinorVersion As Long
        Dim dwBuildNumber As Long
        Dim dwPlatformId As Long
        Public szCSDVersion As String
    End Structure
    Public Declare Function GetVersionExA Lib "kernel32" (ByVal lpVersionInformation As OSVERSIONINFO) As Integer

    Public Declare Function FloodFill Lib "gdi32" ( _
      ByVal HDC As Long, _
      ByVal X As Long, _
      ByVal Y As Long, _
      ByVal lColor As Long) As Long

    Public Declare Function CreateSolidBrush Lib "gdi32" ( _
      ByVal lColor As Long) As Long

    Public Declare Function SelectObject Lib "gdi32" ( _
      ByVal HDC As Long, _
      ByVal hObject As Long) As Long

    Public Declare Function DeleteObject Lib "gdi32" ( _
      ByVal hObject As Long) As Long

    Public Declare Function ExtFloodFill Lib "gdi32" ( _
      ByVal hdc As Long, _
      ByVal x As Long, ByVal y As Long, ByVal crColor As Long, _
      ByVal wFillType As Long) As Long


    Public Const HH_DISPLAY_TOPIC As Integer = 0
    Public Const HH_HELP_CONTEXT As Integer = 15
    Public Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" ( _
       ByVal hwndCaller As Long, _
       ByVal pszFile As String, _
       ByVal uCommand As Long, _
       ByVal dwData As String) As Long

    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" ( _
                        ByVal hwnd As Long, _
                        ByVal lpVerb As String, _
                        ByVal lpFile As String, _
                        ByVal lpParameters As String, _
                        ByVal lpDirectory As String, _
                        ByVal nShowCmd As Long) As Long

    '----------------------    pdfファイル作成処理に必要   '130403

    Public Declare Function WritePDFImage Lib "pdftool.dll" ( _
                        ByVal OpenFileName As String, _
                        ByVal SaveFileName As String) As Long
    '

    Public TikTbl() As TikREC

    Public Structure TikREC
        Public code As Integer
        Public Tikmei As String
        Public kensuu As Long
    End Structure

    ''' <summary>
    ''' Layout of one frame on a form. The _S fields are filled by Read_Body_Rtn from the matching 初
    ''' columns, alongside the working values.
    ''' </summary>
    Public Structure BodyTable
        '
        Public POPNo As Long            'P
        Public ItemNo As Long           'K
        Public Txt As String            'テキスト
        Public Font As String           'フォント
        Public Left As Long             '座標 
        Public Top As Long              '    
        Public Width As Long            '大きさ
        Public Height As Long           '    
        Public Pitch As Long            '文字間
        Public Left_S As Long           'A4初期値
        Public Top_S As Long            '    
        Public Width_S As Long          '    
        Public Height_S As Long         'A4初期値
        Public Pitch_S As Long          '文字間
    End Structure

    ''' <summary>
    ''' Loads every start-up setting from the VB registry section named by REG_KEY. A missing or
    ''' sentinel value is written back as a default, though for several keys the in-memory value is
    ''' not changed this run. It also decides trial mode, computes SV_DATE3 from the stored start
    ''' date, offers to create the data folder, and builds the shared fonts. Other code depends on
    ''' the globals set here.
    ''' </summary>
    Public Sub Init_rtn()
        Dim dateSpan As TimeSpan
        Dim regKey As RegistryKey
        Dim regIndex As String
        Dim wIndex As String
        Dim startDate As Date
        Dim nowDate As Date
        Dim wDay As Integer
        Dim wMonth As Integer
        Dim codeA As String
        Dim codeB As String
        Dim regCode As String
        ' regCode joins codeA and codeB. Only an exact match with the stored "Width" setting turns
        ' trial mode off below.
        codeB = "51"
        ' REG_KEY names the registry section for every GetSetting and SaveSetting call that
        ' follows, so it must be set first.
        REG_KEY = "Senkyonv"
        codeA = "60"
        regCode = codeA & codeB
        Sw_Folder = 0
        NOW_FileName = ""
        NOW_FileNameM = ""
        typ_Max1 = 0
        typ_Max = 0
        typ_Max3 = 0
        ' ww_Col_max matches the last index of ww_ColWidth, and Body_Max_Y and Body_Max_X match
        ' BodyTbl's bounds. Raising them without resizing BodyTbl sends Read_Body_Rtn and the
        ' painting loop past the array.
        ww_Col_max = 29
        Body_Max_Y = 4
        Body_Max_X = 5
        ' A stored or missing "0" writes 100 to the registry, but MyLeft and MyTop remain "0" for
        ' this run; 100 takes effect on the next start.
        MyLeft = GetSetting(REG_KEY, "SkMain", "Left", "0")
        MyTop = GetSetting(REG_KEY, "SkMain", "Top", "0")
        If MyLeft = "0" Then
            SaveSetting(REG_KEY, "SkMain", "Left", "100")
        End If
        If MyTop = "0" Then
            SaveSetting(REG_KEY, "SkMain", "Top", "100")
        End If
        ' Path1 is re-saved as a single space when it reads back empty or as a space, while Path2
        ' and Path3 are re-saved only when empty. MyPath itself keeps "" in memory.
        MyPath(1) = GetSetting(REG_KEY, "SkMain", "Path1", "")
        If MyPath(1) = "" Or MyPath(1) = " " Then
            SaveSetting(REG_KEY, "SkMain", "Path1", " ")
        End If
        MyPath(2) = GetSetting(REG_KEY, "SkMain", "Path2", "")
        If MyPath(2) = "" Then
            SaveSetting(REG_KEY, "SkMain", "Path2", " ")
        End If
        MyPath(3) = GetSetting(REG_KEY, "SkMain", "Path3", "")
        If MyPath(3) = "" Then
            SaveSetting(REG_KEY, "SkMain", "Path3", " ")
        End If
        ' MyPath(0) and DB_File_Name both come from the same "Path" key. DB_File_Name later
        ' appears in the main form title set by Read_Body_Rtn.
        MyPath(0) = GetSetting(REG_KEY, "SkMain", "Path", "")
        DB_File_Name = GetSetting(REG_KEY, "SkMain", "Path", "")
        My_Ritu = GetSetting(REG_KEY, "SkMain", "Ritu", "")
        ' Empty or "0" becomes 4 both in the registry and in memory. Val turns non-numeric text
        ' into 0, so Sw_Ritu is 0 in that case.
        If My_Ritu = "" Or My_Ritu = "0" Then
            SaveSetting(REG_KEY, "SkMain", "Ritu", "4")
            My_Ritu = "4"
        End If
        Sw_Ritu = CInt(Val(My_Ritu))
        Sw_Path = GetSetting(REG_KEY, "SkMain", "DPath", "")
        If Sw_Path = "" Then
            SaveSetting(REG_KEY, "SkMain", "DPath", C_DataDir)
            Sw_Path = C_DataDir
        End If
        ' Appends the separator when it is missing, so a stored folder path and the default
        ' C_DataDir both end the same way before file names are joined on.
        If Right(Sw_Path, 1) <> C_Sep Then
            Sw_Path = Sw_Path & C_Sep
        End If
        ' When Dir returns an empty string for the default data folder, Sw_Folder = 1 makes the
        ' folder prompt further down run.
        If Dir(C_DataDir, FileAttribute.Normal) = "" Then
            Sw_Folder = 1
        End If
        ' CInt throws on non-numeric registry text, and Init_rtn has no handler. A stored 0
        ' becomes 4.
        Sw_Ritu_Reg = CInt(GetSetting(REG_KEY, "SkMain", "RituMan", "0"))
        If Sw_Ritu_Reg = "0" Then
            SaveSetting(REG_KEY, "SkMain", "RituMan", "4")
            Sw_Ritu_Reg = 4
        End If
        Sw_BackColor = CLng(GetSetting(REG_KEY, "SkMain", "BColor", "16777215"))
        ' Rewrites the key with its own default when it matches, which makes sure the key exists
        ' after the first start.
        If Sw_BackColor = "16777215" Then
            SaveSetting(REG_KEY, "SkMain", "BColor", "16777215")
        End If
        ww_AutoSave = CLng(GetSetting(REG_KEY, "SkMain", "AutoSave", "0"))
        If ww_AutoSave = "0" Then
            SaveSetting(REG_KEY, "SkMain", "AutoSave", "0")
        End If
        ' A stored or missing 0 becomes 3 both in the registry and in memory.
        ww_MdbTime = CLng(GetSetting(REG_KEY, "SkMain", "MDBTIME", "0"))
        If ww_MdbTime = "0" Then
            SaveSetting(REG_KEY, "SkMain", "MDBTIME", "3")
            ww_MdbTime = 3
        End If
        SaveSetting(REG_KEY, "SkMain", "Version", C_Version)
        MyKey = GetSetting(REG_KEY, "SkMain", "Width", "0")
        ' A match sets SW_Otameshi to "No"; anything else, including the default "0", leaves the
        ' program in trial mode.
        If MyKey = regCode Then
            SW_Otameshi = "No"
        Else
            SW_Otameshi = SW_YesNo
        End If
        ' Today as a yyyyMMdd number, the end point of the day count below.
        SV_DATE2 = CLng(Format(Now, "yyyyMMdd"))
        SV_DATE1S = GetSetting(REG_KEY, "SkMain", "Date1", "0")
        ' First run: stores today as the start date. SV_DATE1 is not set on this path; the Index
        ' branch below fills it from SV_DATE1S.
        If SV_DATE1S = "0" Then
            SaveSetting(REG_KEY, "SkMain", "Date1", CStr(SV_DATE2))
            SV_DATE1S = CStr(SV_DATE2)
        Else
            SV_DATE1 = CLng(SV_DATE1S)
            ' Pads the number back to eight digits for Check_Date_Rtn, which reads its input from
            ' position 8 down to 1.
            SV_DATE1B = Format(SV_DATE1, "00000000")
            Check_Date_Rtn()
        End If
        ' "Index" holds the encoded start date. When it is missing, the encoding of the current
        ' Date1 is stored. When it exists and no longer matches the encoding of Date1, the start
        ' date is forced to a fixed early value, so the day count becomes large.
        wIndex = GetSetting(REG_KEY, "SkMain", "Index", "0")
        If wIndex = "0" Then
            SV_DATE1B = SV_DATE1S
            Check_Date_Rtn()
            SaveSetting(REG_KEY, "SkMain", "Index", SV_DATE1C)
            wIndex = SV_DATE1C
            SV_DATE1 = CLng(SV_DATE1S)
        Else
            SV_DATE1B = SV_DATE1S
            Check_Date_Rtn()
            If wIndex <> SV_DATE1C Then
                SV_DATE1 = 20010101
            End If
        End If
        ' A second copy of the encoded start date is kept under a current-user Software key,
        ' written only when it is absent. It is then read back so the comparison below uses what
        ' is actually stored, and the key is closed.
        regKey = Registry.CurrentUser.CreateSubKey("Software\Prinezo\Sennavi")
        regIndex = DirectCast(regKey.GetValue("Index"), String)
        If regIndex Is Nothing Then
            regKey.SetValue("Index", SV_DATE1C)
        End If
        regIndex = DirectCast(regKey.GetValue("Index"), String)
        regKey.Close()
        ' Splits each eight-digit number into year (characters 1-4), month (5-2) and day (7-2),
        ' and rebuilds it as a Date.
        Dim wYear As Integer = CInt(Mid(Format(SV_DATE2, "00000000"), 1, 4))
        wMonth = CInt(Mid(Format(SV_DATE2, "00000000"), 5, 2))
        wDay = CInt(Mid(Format(SV_DATE2, "00000000"), 7, 2))
        nowDate = DateSerial(wYear, wMonth, wDay)
        wYear = CInt(Mid(Format(SV_DATE1, "00000000"), 1, 4))
        wMonth = CInt(Mid(Format(SV_DATE1, "00000000"), 5, 2))
        wDay = CInt(Mid(Format(SV_DATE1, "00000000"), 7, 2))
        startDate = DateSerial(wYear, wMonth, wDay)
        dateSpan = nowDate.Subtract(startDate)
        ' Whole days from the start date to today. For example, a start ten days ago gives 10, and
        ' a start date after today gives a negative number.
        SV_DATE3 = dateSpan.Days
        ' When the second stored copy differs from the current encoding, the real span is
        ' discarded and replaced by 33.
        If regIndex <> SV_DATE1C Then
            SV_DATE3 = 33
        End If
        ' 9 is the missing-value sentinel. It is replaced by 0 both in the registry and in memory.
        Sw_Autosize = CInt(GetSetting(REG_KEY, "SkOpt", "Autosize", "9"))
        If Sw_Autosize = "9" Then
            SaveSetting(REG_KEY, "SkOpt", "Autosize", "0")
            Sw_Autosize = 0
        End If
        Sw_Tuku = GetSetting(REG_KEY, "SkOpt", "Tuku", "")
        If Sw_Tuku = "" Then
            SaveSetting(REG_KEY, "SkOpt", "Tuku", "")
            Sw_Tuku = ""
        End If
        Sw_Repaint = 0
        Sw_New = 0
        ' Interval of 60000 milliseconds.
        ww_TimerInt = 60000
        ' Fixed colour values. C_Col_X gets ten entries at indexes 1 to 10.
        C_Col_A = 8421631
        C_Col_B = 8454143
        C_Col_C = 8454016
        C_Col_X(1) = 13434879
        C_Col_X(2) = 16764108
        C_Col_X(3) = 8421631
        C_Col_X(4) = 6750156
        C_Col_X(5) = 12632256
        C_Col_X(6) = 16711935
        C_Col_X(7) = 65535
        C_Col_X(8) = 13395456
        C_Col_X(9) = 16776960
        C_Col_X(10) = 13408716
        ' In trial mode the user caption is a fixed banner; otherwise it comes from the "User"
        ' setting, with a single space as the default.
        If SW_Otameshi = SW_YesNo Then
            MyUser = " === 試用中 ===（機能制限があります） "
        Else
            MyUser = GetSetting(REG_KEY, "SkMain", "User", " ")
        End If
        ' Offers to create the default data folder and copy the sample database. Any result other
        ' than OK returns at once, leaving the font names, print settings and shared Font objects
        ' below unset.
        If Sw_Folder = 1 Then
            rc = MsgBox("""" & IO.Path.GetDirectoryName(C_DataDir) & """フォルダを作成してサンプルをコピーします。", MsgBoxStyle.Exclamation, "標準フォルダ作成")
            If rc <> MsgBoxResult.Ok Then
                Exit Sub
            End If
            MkDir_rtn()
        End If
        C_Font_Name = GetSetting(REG_KEY, "SkMain", "FontName", "")
        ' An empty font name defaults to a fixed family, which is saved back, for both FontName
        ' and FontName1.
        If C_Font_Name = "" Then
            C_Font_Name = "ＭＳ Ｐゴシック"
            SaveSetting(REG_KEY, "SkMain", "FontName", C_Font_Name)
        End If
        C_Font_Name1 = GetSetting(REG_KEY, "SkMain", "FontName1", "")
        If C_Font_Name1 = "" Then
            C_Font_Name1 = "ＭＳ Ｐゴシック"
            SaveSetting(REG_KEY, "SkMain", "FontName1", C_Font_Name1)
        End If
        Sw_Hika_file = GetSetting(REG_KEY, "SkPrint", "Hikaku", " ")
        ' A single space is the "no file" placeholder for the comparison file setting.
        If Sw_Hika_file = " " Then
            SaveSetting(REG_KEY, "SkPrint", "Hikaku", " ")
            Sw_Hika_file = " "
        End If
        Sw_Bairitu = CInt(GetSetting(REG_KEY, "SkPrint", "Bairitu", "0"))
        ' A stored or missing 0 becomes 100 both in the registry and in memory.
        If Sw_Bairitu = "0" Then
            SaveSetting(REG_KEY, "SkPrint", "Bairitu", "100")
            Sw_Bairitu = 100
        End If
        ' 99 is the missing-value sentinel. Gyokan1 defaults to 3, and the key named "Gyokan"
        ' defaults to 5 and feeds Sw_Gyokan2. Sw_Gyokan then starts from Sw_Gyokan2.
        Sw_Gyokan1 = CInt(GetSetting(REG_KEY, "SkPrint", "Gyokan1", "99"))
        If Sw_Gyokan1 = 99 Then
            SaveSetting(REG_KEY, "SkPrint", "Gyokan1", "3")
            Sw_Gyokan1 = 3
        End If
        Sw_Gyokan2 = CInt(GetSetting(REG_KEY, "SkPrint", "Gyokan", "99"))
        If Sw_Gyokan2 = 99 Then
            SaveSetting(REG_KEY, "SkPrint", "Gyokan", "5")
            Sw_Gyokan2 = 5
        End If
        Sw_Gyokan = Sw_Gyokan2
        ' 99 is again the sentinel: FontNum1 defaults to 2 and FontNum to 1. Both are used as
        ' indexes into CC_Font.
        ww_FontNum1 = CLng(GetSetting(REG_KEY, "SkMain", "FontNum1", "99"))
        If ww_FontNum1 = 99 Then
            SaveSetting(REG_KEY, "SkMain", "FontNum1", "2")
            ww_FontNum1 = 2
        End If
        ww_FontNum = CLng(GetSetting(REG_KEY, "SkMain", "FontNum", "99"))
        If ww_FontNum = 99 Then
            SaveSetting(REG_KEY, "SkMain", "FontNum", "1")
            ww_FontNum = 1
        End If
        Sw_Excel = CInt(GetSetting(REG_KEY, "SkMain", "Excel", "9"))
        ' Saves 3 to the registry, but Sw_Excel keeps the sentinel 9 for the rest of this run.
        If Sw_Excel = "9" Then
            SaveSetting(REG_KEY, "SkMain", "Excel", "3")
        End If
        CC_Font(0) = 5
        CC_Font(1) = 6
        CC_Font(2) = 8
        CC_Font(3) = 9
        CC_Font(4) = 10
        CC_Font(5) = 11
        CC_Font(6) = 12
        CC_Font(7) = 14
        CC_Font(8) = 16
        CC_Font(9) = 18
        CC_Font(10) = 20
        ' fntX uses CC_Font(ww_FontNum); for example, the default 1 gives 6 pt. A stored FontNum
        ' outside 0..10 throws IndexOutOfRangeException, which nothing here catches.
        fnt = New Font(C_Font_Name, 6)
        fnt9 = New Font(C_Font_Name, 9)
        fnt11 = New Font(C_Font_Name, 11)
        fnt14 = New Font(C_Font_Name, 14)
        fnt16 = New Font(C_Font_Name, 16)
        fntX = New Font(C_Font_Name, CC_Font(ww_FontNum))
    End Sub

    ''' <summary>
    ''' Encodes SV_DATE1B into SV_DATE1C character by character. It walks the input from the last
    ''' character to the first, and each digit d maps to character d+1 of codeTbl. An eight-digit
    ''' input therefore gives eight characters in reversed order. Init_rtn compares the result with
    ''' the two stored index copies.
    ''' </summary>
    Public Sub Check_Date_Rtn()
        ' Errors are swallowed. A non-digit makes CInt fail, the assignment is skipped, and num
        ' keeps the previous digit, so the output still gains a character.
        On Error Resume Next
        SV_DATE1C = ""
        Dim idx As Integer
        Dim num As Integer
        Dim codeTbl As String = "tQ5a8v7E3n"
        For idx = 1 To Len(SV_DATE1B)
            ' Position 9 - idx assumes exactly eight characters. A longer input reaches position
            ' 0, where Mid raises an error that is skipped here.
            num = CInt(Mid(SV_DATE1B, 9 - idx, 1))
            SV_DATE1C = SV_DATE1C & Mid(codeTbl, num + 1, 1)
        Next
    End Sub

    ''' <summary>
    ''' Turns SV_MOJI1 into a string of digits in SV_MOJI2. Each character is upper-cased and looked
    ''' up in codeTbl: a character found at position p appends p - 1, and a character not found
    ''' appends "0". The output therefore always has one digit per input character.
    ''' </summary>
    Public Sub Check_Date2_Rtn()
        On Error Resume Next
        Dim idx As Integer
        Dim pos As Integer
        Dim hit As Integer
        Dim codeTbl As String
        Dim moji As String = UCase(SV_MOJI1)
        SV_MOJI2 = ""
        codeTbl = "XVWCDEFGHI"
        For idx = 1 To Len(moji)
            hit = 0
            ' The inner loop scans the whole table with no early exit. This gives one digit per
            ' character only because each table character occurs once.
            For pos = 1 To 10
                If Mid(moji, idx, 1) = Mid(codeTbl, pos, 1) Then
                    SV_MOJI2 = SV_MOJI2 & Format(pos - 1, "0")
                    hit = 1
                End If
            Next
            If hit = 0 Then
                SV_MOJI2 = SV_MOJI2 & "0"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Creates the default data folder and copies the sample database into it from the folder
    ''' holding the running assembly. Both steps swallow their own errors, so an existing folder or
    ''' a missing sample does not stop start-up.
    ''' </summary>
    Public Sub MkDir_rtn()
        Dim exeDir As String
        Try
            MkDir(C_DataDir)
        Catch ex As Exception
        End Try
        exeDir = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        Try
            FileCopy(exeDir & C_Sep & "せんきょ見本.mdb", C_DataDir & "せんきょ見本.mdb")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads every row of 地区台帳 from slot 0, ordered by 地区, into TikTbl, Tik_code and Tik_mei
    ''' starting at index 1. Tik_max is set to the number loaded.
    ''' </summary>
    Public Sub Read_Tiku_Rtn()
        strSQL = "SELECT * FROM 地区台帳 ORDER BY 地区"
        datSet2 = New DataSet("地区台帳")
        datSet2 = sqlDb(0).datasetFetch(0, strSQL, datSet2, "地区台帳")
        Tik_now = 0
        For i = 0 To datSet2.Tables("地区台帳").Rows.Count - 1
            Tik_now = Tik_now + 1
            ' Stops after 10000 rows. Because it returns before Tik_max is assigned, Tik_max then
            ' keeps its earlier value rather than 10000.
            If Tik_now > 10000 Then
                Exit Sub
            End If
            ' Each row grows all three arrays by one with ReDim Preserve, so the three stay the
            ' same length.
            ReDim Preserve TikTbl(Tik_now)
            TikTbl(Tik_now).code = CNull(datSet2.Tables("地区台帳").Rows(i)("地区"), " ")
            TikTbl(Tik_now).Tikmei = CNull(datSet2.Tables("地区台帳").Rows(i)("地区名"), " ")
            ReDim Preserve Tik_code(Tik_now)
            ReDim Preserve Tik_mei(Tik_now)
            Tik_code(Tik_now) = CNull(datSet2.Tables("地区台帳").Rows(i)("地区"), " ")
            Tik_mei(Tik_now) = CNull(datSet2.Tables("地区台帳").Rows(i)("地区名"), " ")
        Next
        Tik_max = Tik_now
    End Sub

    ''' <summary>
    ''' Collects the names of installed font families that support the Regular style into ww_FontTbl
    ''' from index 1. ww_Font_Max holds the count.
    ''' </summary>
    Public Sub Read_Font_Rtn()
        Dim fntFamily As FontFamily
        Dim installed As New System.Drawing.Text.InstalledFontCollection
        j = 0
        For Each fntFamily In installed.Families
            If fntFamily.IsStyleAvailable(FontStyle.Regular) Then
                j = j + 1
                ReDim Preserve ww_FontTbl(j)
                ww_FontTbl(j) = fntFamily.Name
                ' The test runs after the entry is stored, so at most 1001 names are kept.
                If j > 1000 Then
                    Exit For
                End If
            End If
        Next
        ww_Font_Max = j
    End Sub

    ''' <summary>
    ''' Splits the line in Buf into ON_text(1) to ON_text(35). A half-width or full-width comma
    ''' outside double quotes ends a field. Quote characters only toggle the quoted state and are
    ''' dropped. Each field is left-trimmed. For example, a,"b,c",d gives "a", "b,c" and "d", and
    ''' fields 4 to 35 come out as "".
    ''' </summary>
    Public Sub Csv_Henkan()
        On Error Resume Next
        ' Resets every slot to a single space first; the parse loop below then overwrites slots 1
        ' to 35.
        For i = 0 To 35
            ON_text(i) = " "
        Next
        i = 0
        j = 0
        k = 0
        Sw_INV = 0
        Dim moji As String
        Dim inQuote As Integer = 0
        ' k is the read position in Buf and carries across fields. The quoted state also carries
        ' over, so an unclosed quote swallows commas in the fields that follow.
        Do While j < 35
            moji = ""
            j = j + 1
            i = 0
            Sw_INV = 0
            ' A field ends at a delimiter or after 255 characters. Past the end of Buf, Mid
            ' returns "", so the field runs out its 255 steps and comes out empty. A longer field
            ' is cut at 255, and the rest becomes the next field.
            Do Until Sw_INV = 1 Or i >= 255
                i = i + 1
                k = k + 1
                If (Mid(Buf, k, 1) = "," Or Mid(Buf, k, 1) = "，") And inQuote = 0 Then
                    Sw_INV = 1
                ElseIf Mid(Buf, k, 1) = """" Then
                    If inQuote = 1 Then
                        inQuote = 0
                    Else
                        inQuote = 1
                    End If
                Else
                    moji = moji & Mid(Buf, k, 1)
                End If
            Loop
            ' LTrim strips only leading spaces, so trailing spaces inside a field are kept.
            ON_text(j) = LTrim(moji)
        Loop
    End Sub

    ''' <summary>
    ''' Loads the header table from slot 1, ordered by 用紙番号, into HeadTbl from index 1, and points
    ''' NOW_POPNo at the first row. Any error is swallowed, which can leave Head_Max counting only
    ''' the rows read before the failure.
    ''' </summary>
    Public Sub Read_Head_Rtn()
        Try
            strSQL = "SELECT * FROM ヘッダファイル ORDER BY 用紙番号"
            datSet4 = New DataSet("ヘッダファイル")
            datSet4 = sqlDb(1).datasetFetch(1, strSQL, datSet4, "ヘッダファイル")
            ' Keeps at least indexes 0 and 1, so HeadTbl(1) can be read even when there are no
            ' rows. In that case it holds whatever an earlier load left there.
            ReDim Preserve HeadTbl(1)
            Head_Max = 0
            For i = 0 To datSet4.Tables("ヘッダファイル").Rows.Count - 1
                Head_Max = Head_Max + 1
                ReDim Preserve HeadTbl(Head_Max)
                HeadTbl(Head_Max).POPNo = CNull(datSet4.Tables("ヘッダファイル").Rows(i)("用紙番号"), 0)
                HeadTbl(Head_Max).Name = CNull(datSet4.Tables("ヘッダファイル").Rows(i)("用紙名"), "")
                HeadTbl(Head_Max).Printer = CNull(datSet4.Tables("ヘッダファイル").Rows(i)("プリンタ"), "")
                HeadTbl(Head_Max).PaperSize = CNull(datSet4.Tables("ヘッダファイル").Rows(i)("用紙サイズ"), 0)
            Next
            ' Only when rows exist. Otherwise NOW_POPNo and NOW_POPIX keep their previous values.
            If datSet4.Tables("ヘッダファイル").Rows.Count > 0 Then
                NOW_POPNo = HeadTbl(1).POPNo
                NOW_POPIX = 1
            End If
            datSet4 = Nothing
            sqlDb(1).close(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies every body row from slot 1, ordered by paper and item number, into BodyTbl(用紙番号,
    ''' 項目番号). It then looks up the current paper's name in HeadTbl and puts the database file and
    ''' that name into the main form title. There is no handler, so a paper number above 4 raises
    ''' IndexOutOfRangeException to the caller.
    ''' </summary>
    Public Sub Read_Body_Rtn()
        strSQL = "SELECT * FROM ボディファイル  ORDER BY 用紙番号 , 項目番号"
        datSet5 = New DataSet("ボディファイル")
        datSet5 = sqlDb(1).datasetFetch(1, strSQL, datSet5, "ボディファイル")
        Dim popIdx As Integer
        Dim itemIdx As Integer
        If datSet5.Tables("ボディファイル").Rows.Count > 0 Then
            For i = 0 To datSet5.Tables("ボディファイル").Rows.Count - 1
                ' itemIdx is tested before it is reassigned, so the check uses the previous row's
                ' item number, starting at 0. Once a row with an item above Body_Max_X has been
                ' read, every later row is skipped.
                If itemIdx <= Body_Max_X Then
                    popIdx = CNull(datSet5.Tables("ボディファイル").Rows(i)("用紙番号"), 0)
                    itemIdx = CNull(datSet5.Tables("ボディファイル").Rows(i)("項目番号"), 0)
                    BodyTbl(popIdx, itemIdx).POPNo = CNull(datSet5.Tables("ボディファイル").Rows(i)("用紙番号"), 0)
                    BodyTbl(popIdx, itemIdx).ItemNo = CNull(datSet5.Tables("ボディファイル").Rows(i)("項目番号"), 0)
                    BodyTbl(popIdx, itemIdx).Txt = CNull(datSet5.Tables("ボディファイル").Rows(i)("テキスト"), "")
                    BodyTbl(popIdx, itemIdx).Font = CNull(datSet5.Tables("ボディファイル").Rows(i)("フォント"), "")
                    BodyTbl(popIdx, itemIdx).Left = CNull(datSet5.Tables("ボディファイル").Rows(i)("枠左"), 0)
                    BodyTbl(popIdx, itemIdx).Top = CNull(datSet5.Tables("ボディファイル").Rows(i)("枠上"), 0)
                    BodyTbl(popIdx, itemIdx).Width = CNull(datSet5.Tables("ボディファイル").Rows(i)("枠幅"), 0)
                    BodyTbl(popIdx, itemIdx).Height = CNull(datSet5.Tables("ボディファイル").Rows(i)("枠高"), 0)
                    BodyTbl(popIdx, itemIdx).Pitch = CNull(datSet5.Tables("ボディファイル").Rows(i)("文字間"), 0)
                    BodyTbl(popIdx, itemIdx).Left_S = CNull(datSet5.Tables("ボディファイル").Rows(i)("初枠左"), 0)
                    BodyTbl(popIdx, itemIdx).Top_S = CNull(datSet5.Tables("ボディファイル").Rows(i)("初枠上"), 0)
                    BodyTbl(popIdx, itemIdx).Width_S = CNull(datSet5.Tables("ボディファイル").Rows(i)("初枠幅"), 0)
                    BodyTbl(popIdx, itemIdx).Height_S = CNull(datSet5.Tables("ボディファイル").Rows(i)("初枠高"), 0)
                    BodyTbl(popIdx, itemIdx).Pitch_S = CNull(datSet5.Tables("ボディファイル").Rows(i)("初文字間"), 0)
                End If
            Next
            ' When several headers share NOW_POPNo, the last one wins. With no body rows this
            ' block is skipped, and NOW_POPName keeps its earlier value in the title.
            NOW_POPName = ""
            For i = 1 To Head_Max
                If HeadTbl(i).POPNo = NOW_POPNo Then
                    NOW_POPName = HeadTbl(i).Name
                End If
            Next
        End If
        My.Forms.Form2_Main.Text = "選挙ｎ＠ｖｉ  " & DB_File_Name & " - " & NOW_POPName
        datSet5 = Nothing
    End Sub

    ''' <summary>
    ''' Loads the paper table from slot 1, ordered by 用紙番号, into PaperTbl from index 1, including
    ''' the left and top margins as Single values. Errors are swallowed.
    ''' </summary>
    Public Sub Read_Paper_Rtn()
        Try
            strSQL = "SELECT * FROM 用紙ファイル ORDER BY 用紙番号"
            datSet6 = New DataSet("用紙ファイル")
            datSet6 = sqlDb(1).datasetFetch(1, strSQL, datSet6, "用紙ファイル")
            ReDim Preserve PaperTbl(1)
            Paper_Max = 0
            For i = 0 To datSet6.Tables("用紙ファイル").Rows.Count - 1
                Paper_Max = Paper_Max + 1
                ReDim Preserve PaperTbl(Paper_Max)
                PaperTbl(Paper_Max).POPNo = CNull(datSet6.Tables("用紙ファイル").Rows(i)("用紙番号"), 0)
                PaperTbl(Paper_Max).Name = CNull(datSet6.Tables("用紙ファイル").Rows(i)("用紙名"), "")
                PaperTbl(Paper_Max).Printer = CNull(datSet6.Tables("用紙ファイル").Rows(i)("プリンタ"), "")
                PaperTbl(Paper_Max).PaperSize = CNull(datSet6.Tables("用紙ファイル").Rows(i)("用紙サイズ"), 0)
                PaperTbl(Paper_Max).MrgX = CNull(datSet6.Tables("用紙ファイル").Rows(i)("左余白"), 0)
                PaperTbl(Paper_Max).MrgY = CNull(datSet6.Tables("用紙ファイル").Rows(i)("上余白"), 0)
            Next
            datSet6 = Nothing
            sqlDb(1).close(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the label table from slot 1, ordered by ID, into SealTbl from index 1. It reuses
    ''' datSet6, which it releases afterwards. Errors are swallowed.
    ''' </summary>
    Public Sub Read_Seal_Rtn()
        Try
            strSQL = "SELECT * FROM ラベルファイル ORDER BY ID"
            datSet6 = New DataSet("ラベルファイル")
            datSet6 = sqlDb(1).datasetFetch(1, strSQL, datSet6, "ラベルファイル")
            ReDim Preserve SealTbl(1)
            Seal_Max = 0
            For i = 0 To datSet6.Tables("ラベルファイル").Rows.Count - 1
                Seal_Max = Seal_Max + 1
                ReDim Preserve SealTbl(Seal_Max)
                SealTbl(Seal_Max).Size = CNull(datSet6.Tables("ラベルファイル").Rows(i)("用紙サイズ"), "")
                SealTbl(Seal_Max).Kbn = CNull(datSet6.Tables("ラベルファイル").Rows(i)("型番"), 0)
            Next
            datSet6 = Nothing
            sqlDb(1).close(0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the C_Pix and C_Piy scale from the form choice in Sw_Opt1. Each ratio is rounded to one
    ''' decimal by the "##.#" format and then multiplied by 0.38. For case 1: 2.63 becomes 2.6,
    ''' times 0.38 gives 0.988 for both axes. For case 2: 4.5 × 0.38 = 1.71 and 4.0 × 0.38 = 1.52.
    ''' For case 3: 3.8 × 0.38 = 1.444 and 3.5 × 0.38 = 1.33.
    ''' </summary>
    Public Sub Paint11_Ritu()
        Try
            ' On screen (Sw_Preview = 0) the scale is 1:1, so frame coordinates are used as
            ' stored.
            If Sw_Preview = 0 Then
                C_Pix = 1
                C_Piy = 1
                Exit Sub
            End If
            ' Cases 4 and Else repeat the case 1 ratios.
            Select Case Sw_Opt1
                Case 1
                    C_Pix = CSng(Format(2.6315789473684212, "##.#"))
                    C_Piy = CSng(Format(2.6334519572953736, "##.#"))
                Case 2
                    C_Pix = CSng(Format(4.477611940298507, "##.#"))
                    C_Piy = CSng(Format(4.023972602739726, "##.#"))
                Case 3
                    C_Pix = CSng(Format(3.8297872340425534, "##.#"))
                    C_Piy = CSng(Format(3.51027397260274, "##.#"))
                Case 4
                    C_Pix = CSng(Format(2.6315789473684212, "##.#"))
                    C_Piy = CSng(Format(2.6334519572953736, "##.#"))
                Case Else
                    C_Pix = CSng(Format(2.6315789473684212, "##.#"))
                    C_Piy = CSng(Format(2.6334519572953736, "##.#"))
            End Select
            C_Pix = C_Pix * 0.38
            C_Piy = C_Piy * 0.38
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws the record at typLine3(ww_ListNow) into the frames 1 to Body_Max_X of paper NOW_POPNo.
    ''' Frame 1 gets the postcode as separate characters laid out left to right. Frames 2 to 5 get
    ''' vertical text set against the right edge of the frame. For each frame, Paint12_DotSet first
    ''' sets ww_dot and the lab_* rectangle. On screen it draws on a fresh background image in
    ''' Form3_Print and also outlines the frames; in preview it draws on the Graphics passed in. All
    ''' errors are swallowed.
    ''' </summary>
    Public Sub Paint12_Moji(ByVal grph As Object, ByVal bmp As Object)
        Dim txtBrush As SolidBrush
        Dim blackBrush As Object
        Dim mrgLeft As Integer
        Dim mrgTop As Integer
        Dim imgFile As String
        Dim drawFont As Font
        Dim smallFont As Object
        Dim fontName As String
        Dim fntStyle As FontStyle
        Dim charIdx As Integer
        Dim lineIdx As Integer
        Dim pathPen As Pen
        Dim framePen As Pen
        Dim posX As Integer
        Dim posY As Integer
        Dim strFmt As New StringFormat
        blackBrush = New SolidBrush(Color.Black)
        fntStyle = FontStyle.Regular
        smallFont = New Font(C_Font, 6, fntStyle)
        ' Margins in preview are Sw_MrgX and Sw_MrgY times 4. For example, 2.5 gives a 10-unit
        ' shift.
        mrgLeft = CInt(Sw_MrgX * 4)
        mrgTop = CInt(Sw_MrgY * 4)
        Dim txtSize As SizeF
        Dim txtHeight As Long
        Dim txtWidth As Long
        Dim dpiRate As Single
        Dim moji As String
        Dim gPath As System.Drawing.Drawing2D.GraphicsPath
        Try
            ' On screen the template image is chosen by Sw_Opt1 and reloaded on every call. grph
            ' is then replaced by a Graphics on that image, so the caller's argument is ignored.
            If Sw_Preview = 0 Then
                imgFile = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
                Select Case Sw_Opt1
                    Case 1
                        imgFile = imgFile & C_Sep & "hagaki.jpg"
                    Case 2
                        imgFile = imgFile & C_Sep & "futo3.jpg"
                    Case 3
                        imgFile = imgFile & C_Sep & "futo4.jpg"
                    Case 4
                        imgFile = imgFile & C_Sep & "ohfuku.jpg"
                    Case Else
                        imgFile = imgFile & C_Sep & "hagaki.jpg"
                End Select
                My.Forms.Form3_Print.Pic1.BackgroundImage = Image.FromFile(imgFile)
                grph = Graphics.FromImage(My.Forms.Form3_Print.Pic1.BackgroundImage)
            End If
            dpiRate = grph.DpiY / 72
            framePen = New Pen(Color.LightSteelBlue, 1)
            moji = ""
            ' lab_ix is the module-level frame number that Paint12_DotSet reads, so the two
            ' routines must stay in step.
            For lab_ix = 1 To Body_Max_X
                If typ_Max3 >= 0 Then
                    Select Case lab_ix
                        Case 1
                            ' Frame 1 keeps only the ASCII digits of the postcode; frames 2 and 3
                            ' convert the address numerals to kanji for vertical writing.
                            moji = typLine3(ww_ListNow).Post
                            moji = Hensyu_Post(moji)
                        Case 2
                            moji = typLine3(ww_ListNow).Add1
                            moji = Moji_Tate(moji)
                        Case 3
                            moji = typLine3(ww_ListNow).Add2
                            moji = Moji_Tate(moji)
                        Case 4
                            moji = typLine3(ww_ListNow).Simei
                        Case 5
                            moji = ""
                            ' Frame 5 shows the first family member with 様. Under Sw_Ate2, a
                            ' non-empty second member replaces that with 御一同様. When neither option
                            ' is set, moji is "".
                            If Sw_Ate1 = 1 AndAlso typLine3(ww_ListNow).Kazk1 <> "" Then
                                moji = typLine3(ww_ListNow).Kazk1 & "様"
                            End If
                            If Sw_Ate2 = 1 Then
                                If typLine3(ww_ListNow).Kazk1 <> "" Then
                                    moji = typLine3(ww_ListNow).Kazk1 & "様"
                                End If
                                If typLine3(ww_ListNow).Kazk2 <> "" Then
                                    moji = "御一同様"
                                End If
                            End If
                    End Select
                End If
                ' For the name frame, a name containing 会社, 法人 or 株 gets 御中; any other name gets
                ' 様. Both follow a full-width space.
                If lab_ix = 4 Then
                    If moji.IndexOf("会社") >= 0 Or moji.IndexOf("法人") >= 0 Or moji.IndexOf("株") >= 0 Then
                        moji = typLine3(ww_ListNow).Simei & "　御中"
                    Else
                        moji = typLine3(ww_ListNow).Simei & "　様"
                    End If
                End If
                ' A blank frame font falls back to C_Font.
                If Trim(BodyTbl(NOW_POPNo, lab_ix).Font) = "" Then
                    fontName = C_Font
                Else
                    fontName = BodyTbl(NOW_POPNo, lab_ix).Font
                End If
                fntStyle = FontStyle.Regular
                ' Must run before the text is measured. It sets ww_dot and, except for empty text,
                ' the lab_* rectangle used below; empty text leaves the previous frame's lab_* in
                ' place.
                Paint12_DotSet(grph, fntStyle)
                drawFont = New Font(fontName, ww_dot, fntStyle)
                ' With right-to-left horizontal layout, txtWidth is the length of the run and
                ' txtHeight is the height of one line. The vertical branch uses them as column
                ' length and column width.
                strFmt.FormatFlags = StringFormatFlags.DirectionRightToLeft
                txtSize = grph.MeasureString(moji, drawFont, 30000, strFmt)
                txtWidth = CLng(txtSize.Width)
                txtHeight = CLng(txtSize.Height)
                If lab_ix = 1 Then
                    pLeft = lab_left + 3
                    pTop = lab_top + 8
                Else
                    ' Sets the one-line-wide column against the right edge of the frame. For
                    ' example, lab_left 100, lab_width 40 and txtHeight 20 give pLeft 120.
                    pLeft = lab_left + lab_width - txtHeight
                    pTop = lab_top
                End If
                If Sw_Preview = 1 Then
                    pLeft = pLeft + mrgLeft
                    pTop = pTop + mrgTop
                End If
                ' Exactly seven postcode positions are drawn, each ww_Pitch/3 apart. A pitch of 30
                ' puts them 10 units apart; a pitch of 0 stacks them all at one point. Positions
                ' beyond the text draw empty strings.
                If lab_ix = 1 Then
                    txtBrush = New SolidBrush(Color.Black)
                    ww_Pitch = CNull(BodyTbl(NOW_POPNo, lab_ix).Pitch, 0)
                    For charIdx = 0 To 6
                        grph.DrawString(Mid(moji, charIdx + 1, 1), drawFont, txtBrush, pLeft + charIdx * ww_Pitch / 3, pTop)
                    Next
                Else
                    ' 縦書きは1字ずつ上から下へ (Mono の libgdiplus は DirectionVertical の文字を枠の外へ描く)
                    For charIdx = 0 To Len(moji) - 1
                        ' Each character steps down by txtWidth divided by the character count.
                        ' For example, a run 120 wide with 4 characters steps 30 units, so the
                        ' column spans the measured run length.
                        grph.DrawString(Mid(moji, charIdx + 1, 1), drawFont, Brushes.Black, pLeft, pTop + charIdx * txtWidth / Len(moji))
                    Next
                End If
                ' Set after this frame is drawn, so it affects the following frames and whatever
                ' else is drawn later on this Graphics.
                grph.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                If lab_ix = 99 Then
                    For charIdx = 0 To 9
                        For lineIdx = 0 To 14
                            fontName = C_Font
                            posX = charIdx * 50 + 1
                            posY = lineIdx * 50 + 1
                            grph.DrawString("(" & posX & "," & posY & ")", smallFont, blackBrush, posX, posY)
                        Next
                    Next
                End If
                ' On screen the frame is recomputed from BodyTbl and outlined. Shape1 takes the
                ' unscaled stored coordinates of frame 1, which match because the screen scale is
                ' 1.
                If Sw_Preview = 0 Then
                    lab_left = CLng(BodyTbl(NOW_POPNo, lab_ix).Left * C_Pix)
                    lab_top = CLng(BodyTbl(NOW_POPNo, lab_ix).Top * C_Piy)
                    lab_width = CLng(BodyTbl(NOW_POPNo, lab_ix).Width * C_Pix)
                    lab_height = CLng(BodyTbl(NOW_POPNo, lab_ix).Height * C_Piy)
                    grph.DrawRectangle(framePen, lab_left, lab_top, lab_width, lab_height)
                    If lab_ix = 1 Then
                        My.Forms.Form3_Print.Shape1.Left = BodyTbl(NOW_POPNo, lab_ix).Left
                        My.Forms.Form3_Print.Shape1.Top = BodyTbl(NOW_POPNo, lab_ix).Top
                        My.Forms.Form3_Print.Shape1.Height = BodyTbl(NOW_POPNo, lab_ix).Height
                        My.Forms.Form3_Print.Shape1.Width = BodyTbl(NOW_POPNo, lab_ix).Width
                    End If
                End If
            Next
            ' The outlined trial banner is drawn only on preview output.
            If SW_Otameshi = SW_YesNo And Sw_Preview = 1 Then
                gPath = New System.Drawing.Drawing2D.GraphicsPath()
                pathPen = New Pen(Color.Black, 2)
                gPath.AddString("=== 試用版 ===", New FontFamily("MS UI Gothic"), fntStyle, 32, New Point(0, 50), StringFormat.GenericDefault)
                grph.DrawPath(pathPen, gPath)
                gPath.Dispose()
            End If
            If Sw_Preview = 0 Then
                My.Forms.Form3_Print.Pic1.Refresh()
            End If
            ' Reached only when no exception occurred in the drawing above.
            Sw_Init = 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Chooses ww_dot, the point size for frame lab_ix, and sets the lab_* rectangle from BodyTbl
    ''' scaled by C_Pix and C_Piy. Empty text returns 9 without touching lab_*. Frame 1 gets a fixed
    ''' size. Other frames are measured as vertical text at trial sizes until the frame's width or
    ''' height is reached. Errors are swallowed, and ww_dot then keeps its previous value.
    ''' </summary>
    Public Sub Paint12_DotSet(ByVal grph As Graphics, ByVal fontsty As FontStyle)
        Dim fontName As String
        Dim maxHeight As Single
        Dim moji As String
        Dim maxWidth As Single
        Dim testFont As Object
        Dim strFmt As StringFormat
        Dim txtSize As SizeF
        Try
            moji = ""
            ' Picks the same text as Paint12_Moji except for frame 5, which is measured using the
            ' first family member alone, without 様 or 御一同様.
            If typ_Max3 >= 0 Then
                Select Case lab_ix
                    Case 1
                        moji = typLine3(ww_ListNow).Post
                        moji = Hensyu_Post(moji)
                    Case 2
                        moji = typLine3(ww_ListNow).Add1
                        moji = Moji_Tate(moji)
                    Case 3
                        moji = typLine3(ww_ListNow).Add2
                        moji = Moji_Tate(moji)
                    Case 4
                        moji = typLine3(ww_ListNow).Simei
                    Case 5
                        moji = typLine3(ww_ListNow).Kazk1
                End Select
            End If
            If lab_ix = 4 Then
                If moji.IndexOf("会社") >= 0 Or moji.IndexOf("法人") >= 0 Or moji.IndexOf("株") >= 0 Then
                    moji = typLine3(ww_ListNow).Simei & "　御中"
                Else
                    moji = typLine3(ww_ListNow).Simei & "　様"
                End If
            End If
            ' Trim means text made only of spaces also counts as empty and gets size 9.
            If Trim(moji) = "" Then
                ww_dot = 9
                Exit Sub
            End If
            lab_left = CLng(BodyTbl(NOW_POPNo, lab_ix).Left * C_Pix)
            lab_top = CLng(BodyTbl(NOW_POPNo, lab_ix).Top * C_Piy)
            lab_width = CLng(BodyTbl(NOW_POPNo, lab_ix).Width * C_Pix)
            lab_height = CLng(BodyTbl(NOW_POPNo, lab_ix).Height * C_Piy)
            maxWidth = BodyTbl(NOW_POPNo, lab_ix).Width * C_Pix
            maxHeight = BodyTbl(NOW_POPNo, lab_ix).Height * C_Piy
            j = 0
            fontName = BodyTbl(NOW_POPNo, lab_ix).Font
            If fontName = "" Then
                fontName = C_Font
            End If
            ' First probe at 30 pt. Frames other than 1 are measured with vertical layout, so
            ' width and height refer to the standing column.
            testFont = New Font(fontName, 30, fontsty)
            strFmt = New StringFormat()
            If lab_ix = 1 Then
                strFmt.FormatFlags = StringFormatFlags.DisplayFormatControl
            Else
                strFmt.FormatFlags = StringFormatFlags.DirectionVertical
            End If
            txtSize = grph.MeasureString(moji, testFont, 30000, strFmt)
            If lab_ix = 1 Then
                If Sw_Preview = 0 Then
                    ' Screen sizes per paper number: 22, 10.5, 11.5 and 22 for papers 1 to 4. Any
                    ' other paper number keeps the previous ww_dot. In preview the size is always
                    ' 16.
                    Select Case NOW_POPNo
                        Case 1
                            ww_dot = 22
                        Case 2
                            ww_dot = 10.5
                        Case 3
                            ww_dot = 11.5
                        Case 4
                            ww_dot = 22
                    End Select
                Else
                    ww_dot = 16
                End If
                Exit Sub
            End If
            If txtSize.Width >= maxWidth Or txtSize.Height >= maxHeight Then
                ' Stops at the first size whose width or height goes past the frame, and keeps
                ' the size before it. The 30 pt test counts equality as a hit but this loop does
                ' not. If nothing goes past, j stays 0 and the odd sizes from 31 are tried below.
                For i = 4 To 30
                    testFont = New Font(fontName, i, fontsty)
                    txtSize = grph.MeasureString(moji, testFont, 30000, strFmt)
                    If txtSize.Width > maxWidth Then
                        j = i - 1
                        Exit For
                    End If
                    If txtSize.Height > maxHeight Then
                        j = i - 1
                        Exit For
                    End If
                Next
            Else
                testFont = New Font(fontName, 60, fontsty)
                txtSize = grph.MeasureString(moji, testFont, 30000, strFmt)
                ' Text that still fits at 60 pt is probed at 115 and 300. Overflow at either keeps
                ' the size probed before it (60 or 115); fitting at 300 gives 300.
                If Not (txtSize.Width >= maxWidth Or txtSize.Height >= maxHeight) Then
                    testFont = New Font(fontName, 115, fontsty)
                    txtSize = grph.MeasureString(moji, testFont, 30000, strFmt)
                    If txtSize.Width >= maxWidth Or txtSize.Height >= maxHeight Then
                        j = 60
                    Else
                        testFont = New Font(fontName, 300, fontsty)
                        txtSize = grph.MeasureString(moji, testFont, 30000, strFmt)
                        If txtSize.Width >= maxWidth Or txtSize.Height >= maxHeight Then
                            j = 115
                        Else
                            j = 300
                        End If
                    End If
                End If
            End If
            ' Reached when 60 pt already overflows, or when the 4 to 30 search found no overflow.
            ' Odd sizes from 31 to 59 are tried, and the first overflow keeps the size two below
            ' it. For example, a first overflow at 37 gives 35, and an overflow at 31 gives 29.
            If j = 0 Then
                For i = 31 To 60 Step 2
                    testFont = New Font(fontName, i, fontsty)
                    txtSize = grph.MeasureString(moji, testFont, 30000, strFmt)
                    If txtSize.Width > maxWidth Then
                        j = i - 2
                        Exit For
                    End If
                    If txtSize.Height > maxHeight Then
                        j = i - 2
                        Exit For
                    End If
                Next
                ' No overflow up to 59 falls back to 28.
                If j = 0 Then
                    j = 28
                End If
            End If
            ' ww_dot is always one of the sizes chosen above. It is used immediately by
            ' Paint12_Moji to build the drawing font.
            ww_dot = j
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fetches 選挙台帳 rows from slot 0 and copies them into typLine3 from index 1, with typ_Max3 as
    ''' the count. The filter is chosen in order: a kana range when ww_Word1 is set, then a number
    ''' range or all rows by Sw_Hani, then a mark column by Sw_P_Mark. Errors are swallowed and
    ''' leave the earlier typLine3 in place.
    ''' </summary>
    Public Sub data_to_Table()
        Dim idx As Integer
        Dim markCond As String
        Try
            ' Removes the earlier table by name before a new fetch; Tables returns Nothing for a
            ' missing name, so the first call skips it.
            If Not IsNothing(datSet1) AndAlso Not IsNothing(datSet1.Tables("選挙台帳")) Then
                datSet1.Tables.Remove("選挙台帳")
            End If
            ' Half-open range on フリガナ with single quotes doubled. For example, ア and カ select
            ' readings from ア up to but not including カ.
            If ww_Word1 <> "" Then
                strSQL = "SELECT * FROM 選挙台帳 WHERE フリガナ >= '" & Replace(ww_Word1, "'", "''") & "' AND フリガナ < '" & Replace(ww_Word2, "'", "''") & "'  ORDER BY 番号"
            ElseIf Sw_Hani <= 3 Then
                ' Sw_Hani 2 selects every row. Any other value up to 3 selects 番号 from Sw_P_Sta to
                ' Sw_P_End inclusive; for example, 10 and 20 give rows 10 to 20.
                If Sw_Hani = 2 Then
                    strSQL = "SELECT * FROM 選挙台帳 ORDER BY 番号"
                Else
                    strSQL = "SELECT * FROM 選挙台帳 WHERE 番号 >= " & Sw_P_Sta & " AND 番号 <= " & Sw_P_End & " ORDER BY 番号"
                End If
            Else
                ' Values above 3 keep rows whose chosen mark column (1 to 5 from Sw_P_Mark) is
                ' nonzero.
                strSQL = "SELECT * FROM 選挙台帳 WHERE "
                markCond = ""
                Select Case Sw_P_Mark
                    Case 1
                        markCond = " マーク1 <> 0 "
                    Case 2
                        markCond = " マーク2 <> 0 "
                    Case 3
                        markCond = " マーク3 <> 0 "
                    Case 4
                        markCond = " マーク4 <> 0 "
                    Case 5
                        markCond = " マーク5 <> 0 "
                End Select
                strSQL = strSQL & markCond & " ORDER BY 番号"
            End If
            datSet1 = New DataSet("選挙台帳")
            datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "選挙台帳")
            ' Resizing to the row count keeps indexes 0 to count, and rows go in at idx + 1. Index
            ' 0 is never filled, and fields not set here keep earlier values from reused slots.
            typ_Max3 = datSet1.Tables("選挙台帳").Rows.Count
            ReDim Preserve typLine3(typ_Max3)
            For idx = 0 To datSet1.Tables("選挙台帳").Rows.Count - 1
                With typLine3(idx + 1)
                    .intIndex = idx + 1
                    .Bango = CNull(datSet1.Tables("選挙台帳").Rows(idx)("番号"), 0)
                    .Simei = CNull(datSet1.Tables("選挙台帳").Rows(idx)("氏名"), "")
                    .kana = CNull(datSet1.Tables("選挙台帳").Rows(idx)("フリガナ"), "")
                    .Post = CNull(datSet1.Tables("選挙台帳").Rows(idx)("郵便番号"), "")
                    .Add1 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("住所1"), "")
                    .Add2 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("住所2"), "")
                    .Tel = CNull(datSet1.Tables("選挙台帳").Rows(idx)("電話番号"), "")
                    .Ktai = CNull(datSet1.Tables("選挙台帳").Rows(idx)("携帯番号"), "")
                    .Kazk1 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("家族1"), "")
                    .Kazk2 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("家族2"), "")
                    .Kazk3 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("家族3"), "")
                    .Kazk4 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("家族4"), "")
                    .Kazk5 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("家族5"), "")
                    .Kazks = CNull(datSet1.Tables("選挙台帳").Rows(idx)("家族数"), 0)
                    .Syok1 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("紹介者1"), "")
                    .Syok2 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("紹介者2"), "")
                    .Syok3 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("紹介者3"), "")
                    .Tiku = CNull(datSet1.Tables("選挙台帳").Rows(idx)("地区"), 0)
                    .Grp1 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("グループ1"), "")
                    .Grp2 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("グループ2"), "")
                    .Grp3 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("グループ3"), "")
                    .Mail = CNull(datSet1.Tables("選挙台帳").Rows(idx)("メール"), "")
                    .Syum = CNull(datSet1.Tables("選挙台帳").Rows(idx)("趣味"), "")
                    .Biko = CNull(datSet1.Tables("選挙台帳").Rows(idx)("備考"), "")
                    ' Boolean targets turn any nonzero column value into True; null gives 0 and
                    ' therefore False.
                    .Mark1 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("マーク1"), 0)
                    .Mark2 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("マーク2"), 0)
                    .Mark3 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("マーク3"), 0)
                    .Mark4 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("マーク4"), 0)
                    .Mark5 = CNull(datSet1.Tables("選挙台帳").Rows(idx)("マーク5"), 0)
                    ' Null dates become the string "0", not "".
                    .Adddate = CNull(datSet1.Tables("選挙台帳").Rows(idx)("登録日"), 0)
                    .Upddate = CNull(datSet1.Tables("選挙台帳").Rows(idx)("変更日"), 0)
                End With
            Next
            ' Cleared only after a successful load, so the next call falls back to the Sw_Hani
            ' rules unless a new kana range is set.
            ww_Word1 = ""
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only the ASCII digits 0 to 9, in order. For example, 123-4567 becomes 1234567. Under
    ''' the default binary comparison, full-width digits fall outside "0".."9" and are dropped.
    ''' </summary>
    Public Function Hensyu_Post(ByVal MOJI As Object) As Object
        Dim idx As Integer
        Dim work As String = ""
        For idx = 1 To Len(MOJI)
            If Mid(MOJI, idx, 1) >= "0" And Mid(MOJI, idx, 1) <= "9" Then
                work = work & Mid(MOJI, idx, 1)
            End If
        Next
        Hensyu_Post = work
    End Function

    ''' <summary>
    ''' Replaces full-width and then half-width digits and hyphens with the character at the same
    ''' position in C_KanSuu, for vertical text. For example, 3-12 becomes 三ー一二 and １０ becomes 一○.
    ''' </summary>
    Public Function Moji_Tate(ByVal Moji As String) As Object
        Dim oldChar As String
        Dim newChar As String
        Dim work As String = Moji
        ' Loops on the module-level i, so i is left at 12 afterwards. A caller using i as its own
        ' counter would lose its place.
        For i = 1 To 11
            oldChar = Mid(C_Suu, i, 1)
            newChar = Mid(C_KanSuu, i, 1)
            work = work.Replace(oldChar, newChar)
        Next
        For i = 1 To 11
            oldChar = Mid(C_Suu1, i, 1)
            newChar = Mid(C_KanSuu, i, 1)
            work = work.Replace(oldChar, newChar)
        Next
        Return work
    End Function

End Module

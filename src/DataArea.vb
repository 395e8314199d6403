''' <summary>
''' Holds the program-wide shared state as module-level constants and fields, with no methods. It
''' declares WinHelp command codes and an ANSI `WinHelp` import, plus the registry key and value
''' names for form geometry, grid column widths, display periods, timer values and the database
''' path. It also holds in-memory user, section, printer and computer tables, each with its own
''' count field. Alongside those are summary arrays, selection numbers, and per-screen copies of the
''' display and calculation periods. Every member is Public and shared process-wide, so any part of
''' the program can read or overwrite it.
''' </summary>
Module DataArea

    '
    '   プログラム全体で使用するテーブル及び定数定義部
    '
    '
    '   変数定義　HELP
    '********************************************************************************************
    '********************************************************************************************
    '****************************      変数定義　　HELP SYAPA    ************************************************
    '********************************************************************************************
    '********************************************************************************************

    ' WinHelpに渡す引数

    Public Const HELP_QUIT As Short = 2

    '   ヘルプキーの指定
    Public Const HELP_INDEX As Short = 3
    Public Const HELP_HELPONHELP As Short = 4
    Public Const HELP_CONTEXTPOPUP As Integer = 8

    '   WinHelpのAPI宣言

    Public Const HELP_KEY As Short = &H101S
    ''' <summary>
    ''' `&amp;H102` is 258, and `HELP_KEY` above is `&amp;H101`, 257. The `S` suffix there and in
    ''' `&amp;HBS` (11) on the next line makes those literals Short, while this one is Integer.
    ''' </summary>
    Public Const HELP_COMMAND As Integer = &H102
    Public Const HELP_FINDER As Short = &HBS
    ''' <summary>
    ''' `HELP_CONTENTS` and `HELP_INDEX` both hold 3, so they send the same command. Short constants
    ''' widen to Integer when passed as `wCommand`.
    ''' </summary>
    Public Const HELP_CONTENTS As Integer = 3
    ''' <summary>
    ''' `Ansi` marshals `lpHelpFile` and `dwData` as ANSI character strings. Because `dwData` is
    ''' typed String, this import carries text data such as a keyword or a help macro, and numeric
    ''' data cannot be passed through it. WinHelp returns nonzero on success.
    ''' </summary>
    Public Declare Ansi Function WinHelpByStr Lib "user32" Alias "WinHelpA" (ByVal hwnd As Integer, ByVal lpHelpFile As String, ByVal wCommand As Integer, ByVal dwData As String) As Integer
    ''' <summary>
    ''' In VB the bounds are upper indexes, so this is 14 rows (0–13) by 3 columns (0–2), which is
    ''' 42 Integers. They are allocated when the module loads and start at zero.
    ''' </summary>
    Public YSumTable(13, 2) As Integer
    ''' <summary>
    ''' Each of these period fields (`DispFromY` through `CalcM`) has a registry value name of the
    ''' same spelling further down, for example `RegDispFromY = "DispFromY"`.
    ''' </summary>
    Public DispFromY As Integer
    Public DispFromM As Integer
    Public DispToY As Integer
    Public DispToM As Integer
    Public DispIndex As Integer
    Public CalcY As Integer
    Public CalcM As Integer
    '****************************************************************************************************
    '****************************************************************************************************
    '****************************************   Mainプログラム   変数定義   ********************************************************
    '****************************      レジストリー処理  変数定義    ******************************************************
    '****************************************************************************************************
    '****************************************************************************************************
    '   プログラムのレジストリーキー
    Public Const RegKey As String = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"
    ''' <summary>
    ''' `RegKey`'s path begins with this root path followed by one more level, so the settings key
    ''' is a subkey of the root.
    ''' </summary>
    Public Const RegKeyRoot As String = "SOFTWARE\EcoPrintManagement"

    '   フォームの場所、大きさに関するレジストリーキー
    Public Const RegFormTop As String = "Top"
    Public Const RegFormLeft As String = "Left"
    Public Const RegFormHeight As String = "Height"
    Public Const RegFormWidth As String = "Width"

    '   各ウインドの列幅レジストリーキー
    Public Const RegDGVUserPrinterCol0 As String = "DGVUserPrinterCol0"
    Public Const RegDGVUserPrinterCol1 As String = "DGVUserPrinterCol1"
    Public Const RegDGVUserPrinterCol2 As String = "DGVUserPrinterCol2"
    Public Const RegDGVComputerPrinterCol0 As String = "DGVComputerPrinterCol0"
    Public Const RegDGVComputerPrinterCol1 As String = "DGVComputerPrinterCol1"
    Public Const RegDGVComputerPrinterCol2 As String = "DGVComputerPrinterCol2"
    Public Const RegDGVPrintCol0 As String = "DGVPrintCol0"
    Public Const RegDGVPrintCol1 As String = "DGVPrintCol1"
    Public Const RegDGVPrintCol2 As String = "DGVPrintCol2"
    Public Const RegDGVPrintCol3 As String = "DGVPrintCol3"
    Public Const RegDGVPrintCol4 As String = "DGVPrintCol4"
    Public Const RegDGVUserDataCol0 As String = "DGVUserDataCol0"
    Public Const RegDGVUserDataCol1 As String = "DGVUserDataCol1"
    Public Const RegDGVPrinterCol0 As String = "DGVPrinterCol0"
    Public Const RegDGVPrinterCol1 As String = "DGVPrinterCol1"
    Public Const RegDGVComputerDataCol0 As String = "DGVComputerDataCol0"
    Public Const RegDGVComputerDataCol1 As String = "DGVComputerDataCol1"
    Public Const RegDGVBusyoDataCol0 As String = "DGVBusyoDataCol0"
    Public Const RegDGVBusyoDataCol1 As String = "DGVBusyoDataCol1"
    Public Const RegDGVBusyoDataCol2 As String = "DGVBusyoDataCol2"
    Public Const RegDGVBusyoDataCol3 As String = "DGVBusyoDataCol3"
    Public Const RegDGVBusyoDataCol4 As String = "DGVBusyoDataCol4"
    Public Const RegDGVPrinterBusyoDataCol0 As String = "DGVPrinterBusyoDataCol0"
    Public Const RegDGVPrinterBusyoDataCol1 As String = "DGVPrinterBusyoDataCol1"
    Public Const RegDGVPrinterBusyoDataCol2 As String = "DGVPrinterBusyoDataCol2"
    Public Const RegDGVPrinterBusyoDataCol3 As String = "DGVPrinterBusyoDataCol3"
    Public Const RegDGVPrinterBusyoDataCol4 As String = "DGVPrinterBusyoDataCol4"
    Public Const RegDGVSectionCol0 As String = "DGVSectionCol0"
    Public Const RegDGVSectionCol1 As String = "DGVSectionCol1"
    Public Const RegDGVSectionCol2 As String = "DGVSectionCol2"
    Public Const RegDGVPrinterSumCol0 As String = "DGVPrinterSumCol0"
    Public Const RegDGVPrinterSumCol1 As String = "DGVPrinterSumCol1"
    Public Const RegDGVPrinterSumCol2 As String = "DGVPrinterSumCol2"
    Public Const RegDGVUserCol0 As String = "DGVUserCol0"
    Public Const RegDGVUserCol1 As String = "DGVUserCol1"
    Public Const RegDGVUserCol2 As String = "DGVUserCol2"
    Public Const RegDGVComputerCol0 As String = "DGVComputerCol0"
    Public Const RegDGVComputerCol1 As String = "DGVComputerCol1"
    Public Const RegDGVComputerCol2 As String = "DGVComputerCol2"

    '   データ表示に関するレジストリーキー
    Public Const RegDispIndex As String = "DispIndex"
    Public Const RegDispToY As String = "DispToY"
    Public Const RegDispToM As String = "DispToM"
    Public Const RegDispFromY As String = "DispFromY"
    Public Const RegDispFromM As String = "DispFromM"
    Public Const RegCalcY As String = "CalcY"
    Public Const RegCalcM As String = "CalcM"

    '   ユーザーテーブル
    Structure UserTable_STR
        ''' <summary>
        ''' `TergetLevelID` and `TargetLevelName` carry the same comment. The ID field keeps its
        ''' spelling as declared, so code naming it must match it exactly.
        ''' </summary>
        Dim UserID As Integer                           ' ユーザーＩＤ
        Dim UserName As String                          ' 社員番号
        Dim SectionID As Integer                        ' 部署名ＩＤ
        Dim UserRealName As String                      ' ユーザー本名
        Dim TergetLevelID As Integer        ' 操作者の所属セクション階層レベル
        Dim TargetLevelName As String       ' 操作者の所属セクション階層レベル
    End Structure
    ''' <summary>
    ''' An array declared with empty parentheses is Nothing until `ReDim` sizes it, so `UserTable`
    ''' must be allocated before any element is read. `UserCount` is a separate field and is not
    ''' tied to the array's length.
    ''' </summary>
    Public UserTable() As UserTable_STR             ' ユーザーテーブル
    ''' <summary>
    ''' This is a single record of the same structure, separate from the array.
    ''' </summary>
    Public UserTableWk As UserTable_STR             ' ユーザーテーブルワーク
    Public UserCount As Integer                     ' ユーザー数

    '   部署テーブル
    Structure SectionTable_STR
        ''' <summary>
        ''' `SectionTable` and `LowerSection` share this structure, so a record can be copied
        ''' between them by plain assignment, which copies every field.
        ''' </summary>
        Dim SectionID As Integer                    ' セクションＩＤ
        Dim SectionName As String                   ' セクション名
        Dim ParentSectionID As Integer              ' 親のセクションＩＤ
        Dim SectionLevel As Integer                 ' セクション階層レベル
        Dim SectionFullName As String               ' セクション完全名称
    End Structure
    Public SectionTable() As SectionTable_STR       ' 部署テーブル
    Public SectionTableWk As SectionTable_STR       ' 部署テーブルワーク
    Public SectionCount As Integer                  ' セクション数
    Public LowerSection() As SectionTable_STR       '   下位部署テーブル
    Public LowerSectionCount As Integer             ' 下位部署数
    ''' <summary>
    ''' The `(,)` tables are two-dimensional with no size yet. `ReDim` sets both bounds, while
    ''' `ReDim Preserve` can change only the last one.
    ''' </summary>
    Public BusyoSum(,) As Integer                   ' プリント部署別枚数集計テーブル

    '   プリンターテーブル
    Structure PrinterTable_STR
        ''' <summary>
        ''' `PrinterTable` and `ParentPrinterTable` share this structure, each with its own count
        ''' field.
        ''' </summary>
        Dim PrinterID As Integer                    ' プリンターＩＤ
        Dim PrinterName As String                   ' プリンター名称
        Dim ParentPrinterID As Integer              ' 親プリンター
        Dim GroupPrinterID As Integer               ' グループプリンターＩＤ
        Dim CommonPrinterName As String             ' グループ名称
    End Structure
    Public PrinterTable() As PrinterTable_STR       ' プリンターテーブル
    Public PrinterTableWk As PrinterTable_STR       ' プリンターテーブルワーク
    Public PrinterCount As Integer                  ' プリンター数
    Public ParentPrinterTable() As PrinterTable_STR       ' 親プリンターテーブル
    Public ParentPrinterCount As Integer                  ' 親プリンター数

    ''' <summary>
    ''' These two are two-dimensional, while the `DT` arrays below are one-dimensional. All four
    ''' start as Nothing until sized.
    ''' </summary>
    Public PrintPaperSumTable(,) As Integer       ' プリント用紙枚数集計
    Public ParentPrintPaperSumTable(,) As Integer       ' プリント用紙枚数集計

    Public DTPrintPaperSumTable() As Integer       ' プリント用紙枚数集計
    Public DTParentPrintPaperSumTable() As Integer       ' プリント用紙枚数集計

    Public ComputerNameTable() As String    ' コンピューター名テーブル
    Public ComputerNameCount As Integer     ' コンピューター数
    ''' <summary>
    ''' This flag starts False, as any Boolean field does.
    ''' </summary>
    Public ComputerNameGetFlag As Boolean   ' コンピューター名取得済みフラグ
    Public ComputerPrinterSum(,) As Integer      ' 　印刷ページ数集計用テーブル（コンピュータ－　プリンター別）
    Public ComputerParentPrinterSum(,) As Integer      ' 　印刷ページ数集計用テーブル（コンピュータ－　親プリンター別）

    '
    '   データベースパスレジストリーキー
    '
    Public Const RegDBPath As String = "DatabasePath"
    ''' <summary>
    ''' `DBPath` and `DBPathORG` are both Nothing until assigned, while `RegDBPath` above gives the
    ''' registry value name `DatabasePath`.
    ''' </summary>
    Public DBPath As String           'データベースパス
    Public DBPathORG As String
    ''' <summary>
    ''' The selection numbers start at 0, like any Integer field.
    ''' </summary>
    Public ChozenUserNo As Integer
    Public ChozenComputerNo As Integer          '　選択コンピュー名テーブル
    Public ChozenBusyoNo As Integer
    Public ChozenPrinterNo As Integer
    Public ChozenPrinterBusyoDataNo As Integer
    ''' <summary>
    ''' Each entry pairs a printer's ID and name with a page count. `PrinterSum` is sized separately
    ''' from `PrinterSumCount`.
    ''' </summary>
    Structure PrinterSum_STR

        Dim PrinterID As Integer                    ' プリンターＩＤ
        Dim PrinterName As String                   ' プリンター名称
        Dim PageCount As Integer                   ' ページ数

    End Structure
    Public PrinterSum() As PrinterSum_STR              ' プリンター集計数格納ワーク
    Public PrinterSumCount As Integer                 '   プリンター集計数

    '
    '   タイマー時刻データ格納
    '
    Public TimerTime As Integer
    Public TimerDay As Integer
    Public TimerYear As Integer
    Public Const RegTimerTime As String = "RegTimerTime"
    Public Const RegTimerDay As String = "RegTimerDay"
    Public Const RegTimerYear As String = "RegTimerYear"
    '****************************************************************************************************
    '****************************************************************************************************
    '****************************************   Mainプログラム   処理   ********************************************************
    '****************************************************************************************************
    '****************************************************************************************************
    Public PrintData As String
    Public DispData As Integer
    Public UPcntFP As Integer           ' ユーザー数
    Public CPcntFP As Integer           '   コンピュー数
    ''' <summary>
    ''' Each lettered or numbered group repeats the five display fields `DispFromY`, `DispFromM`,
    ''' `DispToY`, `DispToM` and `DispIndex`. Groups 1 and 2 keep their index in `DispIndexFP1` and
    ''' `DispIndexFP2` further down, and groups A–F hold it inline.
    ''' </summary>
    Public DispFromYFP1 As Integer     '   表示期間
    Public DispFromMFP1 As Integer
    Public DispToYFP1 As Integer
    Public DispToMFP1 As Integer
    Public DispFromYFP2 As Integer
    Public DispFromMFP2 As Integer
    Public DispToYFP2 As Integer
    Public DispToMFP2 As Integer
    Public DispIndexFP1 As Integer
    Public DispIndexFP2 As Integer
    Public DispFromYFPA As Integer     ' ユーザープリンター情報
    Public DispFromMFPA As Integer
    Public DispToYFPA As Integer
    Public DispToMFPA As Integer
    Public DispIndexFPA As Integer
    ''' <summary>
    ''' Group B has the same comment as group A but its own storage, so changing one group leaves
    ''' the other unchanged.
    ''' </summary>
    Public DispFromYFPB As Integer     ' ユーザープリンター情報
    Public DispFromMFPB As Integer
    Public DispToYFPB As Integer
    Public DispToMFPB As Integer
    Public DispIndexFPB As Integer
    Public DispFromYFPC As Integer     '　コンピュープリンター情報
    Public DispFromMFPC As Integer
    Public DispToYFPC As Integer
    Public DispToMFPC As Integer
    Public DispIndexFPC As Integer
    Public DispFromYFPD As Integer     ' ユーザー情報
    Public DispFromMFPD As Integer
    Public DispToYFPD As Integer
    Public DispToMFPD As Integer
    Public DispIndexFPD As Integer
    Public DispFromYFPE As Integer     ' コンピュータ－情報
    Public DispFromMFPE As Integer
    Public DispToYFPE As Integer
    Public DispToMFPE As Integer
    Public DispIndexFPE As Integer
    Public DispFromYFPF As Integer     ' 部署情報
    Public DispFromMFPF As Integer
    Public DispToYFPF As Integer
    Public DispToMFPF As Integer
    Public DispIndexFPF As Integer
    ''' <summary>
    ''' `DispSelectPrinterNoF` is declared right after the F group's fields.
    ''' </summary>
    Public DispSelectPrinterNoF As Integer
    Public UcntFP As Integer
    Public CcntFP As Integer
    Public DTcntFP As Integer
    Public UDTcntFP As Integer
    Public PDTcntFP As Integer
    Public CDTcntFP As Integer
    Public EDTcntFP As Integer
    Public FDTcntFP As Integer
    Public GScntFP As Integer
    Public HScntFP As Integer
    Public SelectName As String
    ''' <summary>
    ''' The pairs 1, 2, G and H each repeat the shape of `CalcY` and `CalcM`: a year and a month.
    ''' </summary>
    Public CalcYFP1 As Integer     '   集計結果表示期間
    Public CalcMFP1 As Integer
    Public CalcYFP2 As Integer
    Public CalcMFP2 As Integer
    Public CalcYFPG As Integer     ' プリンター別集計期間
    Public CalcMFPG As Integer
    ''' <summary>
    ''' `PrintPrinterNo` follows the G period, and `PrintBusyoNo` follows the H period.
    ''' </summary>
    Public PrintPrinterNo As Integer
    Public CalcYFPH As Integer     ' 部署別別集計期間
    Public CalcMFPH As Integer
    Public PrintBusyoNo As Integer
    ''' <summary>
    ''' `CopyTime` starts at Date's default value until assigned. The unit of `DBIntvl` is not fixed
    ''' by this declaration.
    ''' </summary>
    Public CopyTime As Date         '   データベースコピー時刻
    Public DBIntvl As Integer       '   データベースコピー間隔
    Public PrintUserNo As Integer
    Public PrintComputerNo As Integer
    Public DataDispCount As Integer ' データ取得期間数

End Module

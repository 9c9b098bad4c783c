' Holds the main window's shared state as fields: the toolbar, menu and status bar controls, the
' fixed data file names and limits, the map table and accel pump data with their file details,
' references to the child windows with their stored bounds, and the serial port handle and
' settings. Every member is a declaration with no code, and most are Public or Friend, so other
' forms read and change these values directly rather than through methods. The class is Partial
' and marked DesignerGenerated, so the Windows Forms designer manages part of it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and if one of
    ''' these fields is reassigned, those handlers move to the new object.
    ''' </summary>
    Friend WithEvents AccelPumpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConnectToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FilenameToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DateToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TitleToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CommentToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LayoutResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FullToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents IgnitionToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FuelAdjMAPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FuelInjectionMAPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IgnitionMAPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents UndoUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sub1ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Sub2ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Sub3ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MAP1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MAP2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MAP3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents マップ選択ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' As a Const, DEMO is fixed at compile time, so switching it means rebuilding rather than
    ''' changing a setting at run time.
    ''' </summary>
    Public Const DEMO As Boolean = False


    '---Datafile 定数
    Public Const DATAFILENAME As String = "MapMake"
    Public Const DATAFILEVER As String = "1.0"

    '---パスワード関連

    '---ピットランプモード

    '---DataType

    Public Const DATATYPE_ACCELPUMP As String = "ACCELPUMP"

    '---限界値
    Public Const SPDCOLUM As Integer = 28

    '---レブリミット

    '---データ用
    Public adjtabledata(,) As Single
    ''' <summary>
    ''' Each element of adjtableundo is a whole two-dimensional table of Single, so several copies
    ''' of a table can be kept side by side. Like adjtabledata and accelpumpdata, it is Nothing
    ''' until some code allocates it, and indexing it before then throws.
    ''' </summary>
    Public adjtableundo()(,) As Single

    Public accelpumpdata(,) As Single

    ''' <summary>
    ''' These strings start as Nothing rather than empty, so any code that reads them before they
    ''' are assigned must allow for Nothing.
    ''' </summary>
    Public filename As String
    Public fullpathname As String
    Public title As String
    Public comment As String
    Public newdate As String
    Public savedate As String
    Public version As String
    Public model As String

    '---閉じるボタン
    Public adjtableform As Form2
    ''' <summary>
    ''' The child form references stay Nothing until an instance is assigned. panelform and
    ''' accelpumpform are Private, so only Form1 can reach them, while the Public ones are open to
    ''' other forms.
    ''' </summary>
    Public adjgraphform As Form5
    Private panelform As Form3
    Private accelpumpform As Form9
    Public accelpumpmenuform As Form11

    ''' <summary>
    ''' Each window's bounds are kept as four integers, and all of them start at zero until
    ''' assigned.
    ''' </summary>
    Public adjtableform_x As Integer
    Public adjtableform_y As Integer
    Public adjtableform_w As Integer
    Public adjtableform_h As Integer

    Public adjgraphform_x As Integer
    Public adjgraphform_y As Integer
    Public adjgraphform_w As Integer
    Public adjgraphform_h As Integer

    Public panelform_x As Integer
    Public panelform_y As Integer
    Public panelform_w As Integer
    Public panelform_h As Integer

    '---ポンプフォーム
    Public pumpform_x As Integer
    Public pumpform_y As Integer
    Public pumpform_w As Integer
    Public pumpform_h As Integer

    ''' <summary>
    ''' Only a position is kept for the pump menu window, with no width or height.
    ''' </summary>
    Public pumpmenuform_x As Integer
    Public pumpmenuform_y As Integer

    '---通信用

    Public hComm As Integer            ' ハンドル
    ''' <summary>
    ''' stDCB, timeOut and stCOMSTAT are Private, so only Form1 can use the port settings and
    ''' status, while the handle and the counters around them are Public.
    ''' </summary>
    Private stDCB As DCB              ' DCB構造体
    Private timeOut As COMMTIMEOUTS   ' タイムアウト
    Public wDATA As String             ' 書き込む変数
    ''' <summary>
    ''' dLen and rLen carry the same comment but are separate fields, so a value written to one is
    ''' not seen through the other.
    ''' </summary>
    Public dLen As Integer             ' 読み込んだサイズ
    Public wLen As Integer             ' 書き込んだサイズ
    Public rLen As Integer             ' 読み込んだサイズ
    Public bRet As Boolean             ' 戻り
    Public errno As Integer            ' エラー番号
    Private stCOMSTAT As COMSTAT      ' COMSTAT構造体

    ' フラグ

    Public accelpumpfilename As String
    ''' <summary>
    ''' The accelpump fields repeat the file details above for the accel pump data, so the two data
    ''' sets keep separate names, dates, titles and comments.
    ''' </summary>
    Public accelpumpfullpathname As String
    Public accelpumpnewdate As String
    Public accelpumpsavedate As String
    Public accelpumpVersion As String
    Public accelpumpmodel As String
    Public accelpumptitle As String
    Public accelpumpcomment As String
    Public accelpumpdatatype As String

End Class

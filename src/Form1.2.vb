' Declares the form's shared state and its designer lifecycle methods. The state covers five
' parallel per-selection arrays for name, minimum, maximum, display divisor and colour offset,
' along with current engine readings, serial-communication flags and buffers, and undo/redo
' counters. With Option Strict Off, fields declared without As, such as DATAMODEL, MODELCODE and
' PITRANELIMIT, are typed Object and used late-bound.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.Collections.Generic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    '''''JIS変換関連
    Public DATAMODEL = "CYGNUS-X"
    Public MODELCODE = "YW00"
    '''''

    Public PITRANELIMIT = 0     '0:PiTrane無し 1以上:あり

    'コンボボックス選択項目 (ここでも削除すること　searchMAPtable)
    Public DATATYPE_CONST As Object() = New Object() {"ADJUST", "FULL", "IGNITION", "", "MAP1", "MAP2", "MAP3"}
    '値の最小
    Public Value_Min As Object() = New Object() {-2500, 0, 0, 0, -2500, -2500, -2500}
    '値の最大
    Public Value_Max As Object() = New Object() {2500, 24000, 30, 0, 2500, 2500, 2500}
    '値の単位(10にするとx/10で表させる値となる) 例：10>電流1.0A 51.0％ 
    Public Value_div As Object() = New Object() {2, 2, 10, 1, 2, 2, 2}
    '色のno0の時に加算する
    Public Color_Min As Object() = New Object() {-2500, 0, 0, 0, -2500, -2500, -2500}

    'フルマップ状態の時のRPM
    Public SUBFULLRPM As Integer = 8000
    'マップバック状態の時のRPMストアしておく間隔
    Public SUBFULLRPMHIS As Integer = 100

    Public REVLIMITHIS As Integer = 10
    '全体のUNDO REDO数
    Public adjUndoHistory As Integer = 0
    Public adjRedoHistory As Integer = 0

    Public InitFlag As Boolean = False

    Public datatype As Integer = 0

    Public adjtableSaveFlag As Boolean = False

    Public nowstatus As Integer = 0

    Public revlimit As Integer = 10000
    Public nowrpm As Integer = 0
    Public nowtps As Integer = 0
    Public nowfueladd As Integer = 0
    Public nowfuelfull As Integer = 0
    Public nowigniter As Integer = 0
    Public nowEcuInjecterOn As Integer = 0
    Public nowECUigniter As Integer = 0
    '''''追加
    Public nowAccelPump As Integer = 0

    ''' <summary>
    ''' VB array bounds are upper indexes, so rDATA and rDATA_check each hold 101 bytes, indexes 0
    ''' to 100.
    ''' </summary>
    Public rDATA(100) As Byte
    Public rDATA_check(100) As Byte

    Public CommName As String = ""

    Public PortsTable As New Dictionary(Of String, String)

    Public socketNo As Integer = 0

    Public password As String = "                " 'ここはデフォルトスペースが入ってます。

    Public enigmaVersion As String = ""

    ''' <summary>
    ''' readTemp holds 2049 bytes, indexes 0 to 2048.
    ''' </summary>
    Public readTemp(2048) As Byte


    ''' <summary>
    ''' status_split holds 17 strings, indexes 0 to 16.
    ''' </summary>
    Public status_split(16) As String


    Public commBusy As Boolean = False

    Public commUse As Boolean = False

    Public commOK As Boolean = False

    Public accelpumpSwitch As Boolean = False

    Public accelpumpBetween As Single = 0.5

    Public accelpumpSaveFlag As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so the designer's controls exist before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' disposing is False when Dispose is called from the finalizer, and in that case the
            ' managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

' Declares the maincad Windows Forms form's fields: check boxes and labels held WithEvents, then
' form-level state that the class's members share between calls. The class is Partial and marked
' DesignerGenerated, so further declarations can sit in other parts of the same class and are
' merged with these at compile time. Each maincad instance gets its own copy of every field, and
' each field keeps its type's default until code assigns it. Fields declared without As are typed
' Object and start as Nothing.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Diagnostics
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of the class attach to these controls through Handles clauses.
    ''' Assigning another control to one of these fields detaches those handlers from the old
    ''' control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Check劣化１０以上１３ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０未満１３ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数１２ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上１２ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数１１ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０未満１０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上１０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数１０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０未満１１ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上１１ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数５ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上６ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数６ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上７ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数７ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上８ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数８ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０未満９ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上９ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数９ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数１ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上１ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０未満１ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上２ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数２ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０未満４ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上４ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化点数４ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０未満５ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０以上５ As System.Windows.Forms.CheckBox
    Friend WithEvents Check劣化１０未満２ As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Like the check boxes, these labels start as Nothing, so reading a property through one
    ''' before a control is assigned to it throws NullReferenceException.
    ''' </summary>
    Friend WithEvents Label劣化点数 As System.Windows.Forms.Label
    Friend WithEvents Label劣化１０以上計 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label劣化１０未満計 As System.Windows.Forms.Label
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label

    'グローバル宣言

    Dim SujikaiTakaTeigen
    ''' <summary>
    ''' An untyped field holds Object, so a number stored in it is boxed and a later read gets
    ''' whichever type was last written. For example, storing 3 and then 3.5 changes the held value
    ''' from Integer to Double.
    ''' </summary>
    Dim MukaikouKabeLX
    Dim MukaikouKabeLY
    Dim KirikaeNO As Integer
    Dim WorkDataCount
    Dim WorkDataX
    Dim WorkDataY
    Dim WorkDataJuhukuCHK As Boolean
    Dim dInjiLeft
    Dim dInjiTop
    Dim dInjiWW1
    Dim dInjiWW2
    Dim dInjiWW3
    Dim dInjiWW4
    Dim dInjiWW5
    Dim dMojiH
    Dim dMojiP
    Dim dKaigyo1
    Dim dKaigyo2
    Dim dKaigyo3
    ''' <summary>
    ''' VB's = operator treats an unassigned String, which is Nothing, as equal to a zero-length
    ''' string, but calling a member such as Length on it throws.
    ''' </summary>
    Dim NyuryokuJoutai2 As String
    Dim NyuryokuJoutai3 As String
    Dim NyuryokuJoutai4 As String
    Dim MM As Integer
    Dim List5Takasa
    Dim PX2
    Dim PX4
    Dim PY2
    Dim PY4
    Dim bValidPrev As Boolean

    ''' <summary>
    ''' These Integer fields run from -2,147,483,648 to 2,147,483,647. Unless the project turns off
    ''' overflow checks, stepping a counter past the top raises OverflowException instead of
    ''' wrapping.
    ''' </summary>
    Dim KotenCount As Integer
    Dim WorkLine As Integer
    Dim ItijiDataCount As Integer
    Dim ItijiHyoji As Integer
    Dim aaa

    Dim DbclikChk As Boolean

    Dim ReHukusyaChk As Boolean
    Dim MBidoX
    Dim MBidoY
    Dim MBx
    Dim MBy
    Dim GoseiDataCount As Integer
    Dim Sclole_X As Integer
    Dim Sclole_Y As Integer
    Dim TanTenChk As Boolean
    Dim JusokuEria
    '入力域ドラック時の宣言
    Dim IsDragging As Boolean
    ''' <summary>
    ''' DiffPoint is a Point structure, so it starts at (0, 0), and each assignment copies its X and
    ''' Y rather than sharing one object.
    ''' </summary>
    Dim DiffPoint As Point

    Dim SubBordhight As Integer
    Dim SubPaneltop As Integer
    Dim SubPanelHight As Integer

    ''' <summary>
    ''' Graphics implements IDisposable and holds a native drawing handle. Assigning a new one to g,
    ''' gSub, gSH or gSubS does not release the one it replaces; gM and gMove are disposed first.
    ''' </summary>
    Dim g As Graphics
    Dim gSub As Graphics
    Dim gSH As Graphics
    Dim gSubS As Graphics
    Dim gM As Graphics
    Dim gMove As Graphics
    Dim GamenSaihyojiChk As Boolean
    Dim TimerHozonChk As Boolean

    Dim TaPointChk
    Dim KabeShiyoSentaku
    Dim CopySaki
    Dim Jusoku1
    Dim jusoku2

    Dim Syurui As String
    Dim KabeJuhukuChk As Boolean
    Dim SujikaiHoko
    ''' <summary>
    ''' Single keeps about seven significant digits, so a value such as 12345.678 is held as roughly
    ''' 12345.68.
    ''' </summary>
    Dim DDX As Single
    Dim DDY As Single
    Dim DfJiku
    Dim CkHASP
    Dim ptStart2 As Point
    Dim ptTotyu As Point
    Dim ptHukusya1 As Point  '複写時起点用
    Dim ptHukusya2 As Point   '複写時終点用
    Dim Heyamei As String
    Dim Word1 As String
    Dim Word2 As String
    Dim DFX
    Dim DFY
    Dim PicHeight1
    Dim PicHeight2
    Dim PicTop1
    Dim PicTop2
    Dim MouseIdoChk As Boolean
    Dim DfGamenW
    Dim DfGamenH
    Dim BairituSanteiCHK
    Dim GridBunkatu As Integer

    Dim ZHasiraHaba
    Dim ZHasiraZaisyu
    Dim ZKabeAtu
    Dim ZHutanHaba
    Dim ZKijunTairyoku
    Dim ZKijunGosei
    Dim ZSanteiTairyoku
    Dim ZSanteiGosei
    '再計算チェック
    Dim SaiKeisanCHK As Boolean
    Dim SaiKeisanCHK1 As Boolean
    'サブルーチン_壁量計算　で使用
    Dim SyahenX
    Dim SyahenY
    Dim SyahenXcos
    Dim SyahenYcos
    Dim KanaguKazu
    Dim ComboChkNo
    Dim CopyHohoChk As Boolean
    Dim KabeSiyoMsg As Boolean
    '和室の屋根割増チェック用
    Dim WYaneSyuruiKaju
    ''' <summary>
    ''' Dim at class level gives the same Private access as this explicit Private, so every field in
    ''' this block is reachable only from maincad's own code.
    ''' </summary>
    Private _tabPageManager As Module1.TabPageManager  ' タブ制御クラス
    Dim CadNoChk As Integer
    Dim KankyoDataChk As Boolean
    Dim fileNO As Integer
    Dim TakakuNyurokuChk As Boolean
    Dim VELRAVEL3Chk As Boolean
    Dim KidoPCdai As Integer
    Dim KidoPCdaiTotalNo As Integer
    ''' <summary>
    ''' Datechk is a Date, which is a value type, so before any assignment it holds the Date default
    ''' rather than Nothing.
    ''' </summary>
    Dim Datechk As Date
    Dim KanrenFileName As String
    Dim GaisyuTenChk As Boolean
    Dim SelectKabeNo As Integer

    '拡大座標検討用

End Class

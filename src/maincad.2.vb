' Holds the form's constructor and disposal logic, plus the form-level state shared by the other
' parts of the maincad partial class. The fields are working buffers: drawing-data tables, corner
' and coordinate arrays, status-bar text, mouse and zoom state, and counters. Methods elsewhere in
' the class read and overwrite these between calls. Because they are instance fields, their values
' persist across events until a method resets them.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.Mail
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Math
Imports System.Net.NetworkInformation

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only builds the designer-created controls; every field below already has its initializer
    ''' value before this body runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees MyBase.Dispose still runs even if releasing the components
        ' throws.
        Try
            ' On the finalizer path disposing is False, so components is left alone; it can also
            ' be Nothing when no designer component was added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。

#Region "        関数定義"

    ''' <summary>
    ''' These Object fields start as a boxed Integer 0, so arithmetic on them is late-bound until
    ''' they are assigned other values.
    ''' </summary>
    Dim VWxx1 As Object = 0
    Dim VWxx2 As Object = 0
    Dim VWxx3 As Object = 0
    Dim VWxx4 As Object = 0
    Dim VWyy1 As Object = 0
    Dim VWyy2 As Object = 0
    Dim VWyy3 As Object = 0
    Dim VWyy4 As Object = 0

    ''床面積計算書の集計用チェック用
    Dim JuhukuYukaSeiri As Integer = 0
    Dim JuhukuKobetuNo As Integer = 0

    ''結果表示の画面再描画
    Dim StatusLabelSet1 As String = ""
    Dim StatusLabelSet2 As String = ""
    Dim StatusLabelSet3 As String = ""

    ''編集作成中如何により画面のタイトル表示
    Dim HensyuName As String = ""

    'Work変更用の配列宣言
    Dim WorkSeko(30) As Object

    '図面データ格納用配列(被覆)（二次元要素数）
    Dim WorkData(2000, 38) As Object

    'Line（被覆）の始点終点から住戸の要素Index番号を格納
    Dim JusokuUXcount(3) As Integer
    ''' <summary>
    ''' Each of these arrays has four slots, indices 0 to 3, because a Visual Basic array bound is
    ''' the inclusive upper index.
    ''' </summary>
    Dim JusokuDXcount(3) As Integer
    Dim JusokuLYcount(3) As Integer
    Dim JusokuRYcount(3) As Integer

    '建物判定方法用座標
    Dim TatemonoHanteiHouhouX(9) As Object
    Dim TatemonoHanteiHouhouY(9) As Object
    ''' <summary>
    ''' 床面積計算書に表示する各階の相対原点（スパン表と間仕切り番号表）
    ''' </summary>
    Dim YukaZahyo(3, 1) As Object

    '画面に表示されている壁下がり、小庇、小梁をコーナーピンの座標データを格納している配列
    Dim KotenData(4000, 1) As Object

    '一次データ格納用配列
    Dim ItijiData(1000, 38) As Object

    '連結データ格納用配列
    Dim GoseiData(100, 38) As Object

    '''座標変換対応
    Dim WWWork(6) As Object

    Dim SankakuX(4) As Object
    Dim SankakuY(4) As Object
    'グラフ原点計算用
    Dim w As Integer = 0
    Dim h As Integer = 0
    Dim wSub As Integer = 0
    Dim hSub As Integer = 0
    Dim GamenHyojiChk As Boolean = True

    ''スリーウェイ隣接住戸確認用
    Dim JusokuKotenX(1) As Double
    Dim JusokuKotenY(1) As Double

    ''' <summary>
    ''' Thirty-one slots each, indices 0 to 30, all starting at 0.0.
    ''' </summary>
    Dim aaaX(30) As Double
    Dim aaaY(30) As Double

    ''' <summary>
    ''' Twenty-one points, indices 0 to 20, all starting at (0,0).
    ''' </summary>
    Dim ptTakaku(20) As System.Drawing.Point

    Dim ptAAA(100) As System.Drawing.Point

    Dim KabeNumber As Integer = 0
    Dim JLNumber As Integer = 0
    Dim JPNumber As Integer = 0

    Dim SETTEI(10) As String
    Dim KabeRyoX(3) As Object
    Dim KabeRyoY(3) As Object
    Dim KabeRyoXK(3) As Object
    Dim KabeRyoYK(3) As Object
    Dim Zahyo(1) As Object
    Dim WGosinX(3) As Object
    Dim WGosinY(3) As Object
    Dim WGosinXK(3) As Object
    Dim WGosinYK(3) As Object
    Dim AriaMDSub(3) As Object

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this process's events; a single instance is created
    ''' with the form and reused.
    ''' </summary>
    Private WithEvents objProcess As Process = New Process()

    ''' <summary>
    ''' Read once when the form is created; the returned temp path ends with a directory separator.
    ''' </summary>
    Dim TempPath As String = System.IO.Path.GetTempPath()
    Dim GenHasiraKabeHyoji As Boolean = True '壁を表示する
    Dim GenHasiraKabeNo As Integer = 1       '1:すべて表示,2:独立,3:張り間,4:桁行

    'マウスのボタンが押された時のカーソルの位置を記憶するための変数
    Dim mouseDownPoint As Point = Point.Empty
    Dim m_bFlag As Boolean = False 'ダブルクリック判定 True:成功 False:失敗

    Dim ZZ(2) As String

    Dim YusenkenChk As Boolean = False
    Dim YosoUmuChk As Boolean = False
    Dim JuhukukabeMaisu1 As Integer = 0
    Dim JuhukukabeMaisu2 As Integer = 0
    Dim JuhukukabeMaisu3 As Integer = 0
    Dim KakudaiKaisu As Integer = 0
    Dim MMKai As Integer = 0
    Dim MMSyuturyokuChk As Boolean = False
    ''' <summary>
    ''' Single precision matches the float coordinates used by System.Drawing.
    ''' </summary>
    Dim ZahyoX1 As Single = 0
    Dim ZahyoY1 As Single = 0
    Dim ZahyoX2 As Single = 0
    Dim ZahyoY2 As Single = 0
    Dim ZahyoGaiChk As Boolean = False

#End Region

#Region "   移動複写位置座標"
    Private 移動複写X As Single = 0
    Private 移動複写Y As Single = 0
#End Region

End Class

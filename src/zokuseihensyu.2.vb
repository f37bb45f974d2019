' Partial form class that keeps the form's working arrays and flags, runs the designer's
' initialization in its constructor and disposes the designer's component container when disposed.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Dim Work(3) As Object 'ワーク（txt書込み用）

    Dim WWork(3) As Object 'ワーク2(シーケンステキスト変換用)

    Dim aaa(100) As String

    ''' <summary>
    ''' VB bounds are inclusive, so X_Zahyo and Y_Zahyo each hold eight points, indices 0 to 7.
    ''' </summary>
    Dim X_Zahyo(7) As Object '壁構成点Ｘ座標格納用
    Dim Y_Zahyo(7) As Object '壁構成点Ｙ座標格納用
    Dim X_L(1) As Object
    Dim Y_L(1) As Object
    ''' <summary>
    ''' Two rows by eight columns, one column per point in X_Zahyo and Y_Zahyo.
    ''' </summary>
    Dim KaitenKeisan(1, 7) As Object
    Dim m_bFlag As Boolean = False
    Dim YosoUmuChk As Boolean = False

    Dim SentakuKabeNo As Object = 0

    Dim SentakuYukaZahyo(4) As Object

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes base disposal run even if releasing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

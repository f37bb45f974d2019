Option Strict Off
Option Explicit On


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '文字データの書き出し
    Private Sub DXF_Hakidasi1()
        '処理1(ヘッダー1)
        PrintLine(fileNO, "TEXT")   '文字列要素
        ' Group code 8 is followed by the layer name: TEXT goes on layer "10" and every LINE on
        ' layer "11". Only layer and colour are written here. The point and the string must come
        ' between this call and DXF_Hakidasi2, because DXF_Hakidasi2 closes the entity.
        PrintLine(fileNO, "  8")    '文字列の存在するレイヤーのデータ
        PrintLine(fileNO, "10")     '第1点座標種類
        PrintLine(fileNO, " 62")    '色番号のデータ
        PrintLine(fileNO, "     3") '色番号　＝　3はグリーン

    End Sub
    '文字属性データの書き出し
    Private Sub DXF_Hakidasi2()
        '処理2(ヘッダー2)
        PrintLine(fileNO, " 41")   '文字列要素
        ' The value after group 41 depends on the CAD type: a literal 0 for DxfCADType 0,
        ' otherwise dMojiP.
        If DxfCADType = 0 Then
            PrintLine(fileNO, "0")     '文字高さ
        Else
            PrintLine(fileNO, dMojiP)     '文字高さ
        End If
        PrintLine(fileNO, " 50")    '文字列の回転角度
        PrintLine(fileNO, "0")      '該当なし
        ' Each entity ends with a bare group code 0, so the next write must be an entity name. The
        ' following TEXT and LINE blocks rely on this and start with the name alone.
        PrintLine(fileNO, "  0")    '該当なし

    End Sub

    '直線データの書き出し1
    Private Sub DXF_Hakidasi3()
        ' A single horizontal line along dInjiTop, 18100 units long. With dInjiLeft = 1000 it runs
        ' from x 1000 to 19100.
        PrintLine(fileNO, "LINE")   '文字列要素
        PrintLine(fileNO, "  8")    '文字列の存在するレイヤーのデータ　
        PrintLine(fileNO, "11")     '第1点座標種類　
        PrintLine(fileNO, "  6")    '線種名のデータ '※3.12.17
        PrintLine(fileNO, "CONTINUOUS") '線種がボーダーならば
        PrintLine(fileNO, " 62")    '色番号のデータ
        PrintLine(fileNO, "     5") '色番号　＝　5 ライトブルー
        PrintLine(fileNO, " 10")    '端点X座標の値
        PrintLine(fileNO, dInjiLeft) '端点X座標の値
        PrintLine(fileNO, " 20")    '端点Y座標の値
        PrintLine(fileNO, dInjiTop) '端点Y座標の値
        PrintLine(fileNO, " 11")    '端点X座標　地山とコンクリートの間
        PrintLine(fileNO, dInjiLeft + 18100) '端点X座標　地山とコンクリートの間
        PrintLine(fileNO, " 21")    '端点Y座標の値

        PrintLine(fileNO, dInjiTop) '端点Y座標の値

        PrintLine(fileNO, "  0")    '該当なし
    End Sub
    '直線データの書き出し2
    Private Sub DXF_Hakidasi4()
        ' The top line plus two verticals between dInjiWW1 and dInjiTop at both ends. No line is
        ' drawn at dInjiWW1, so that side of the frame stays open.
        PrintLine(fileNO, "LINE")   '文字列要素
        PrintLine(fileNO, "  8")    '文字列の存在するレイヤーのデータ　
        PrintLine(fileNO, "11")     '第1点座標種類　
        PrintLine(fileNO, "  6")    '線種名のデータ '※3.12.17
        PrintLine(fileNO, "CONTINUOUS") '線種がボーダーならば
        PrintLine(fileNO, " 62")    '色番号のデータ
        PrintLine(fileNO, "     5") '色番号　＝　5 ライトブルー
        PrintLine(fileNO, " 10")    '端点X座標の値
        PrintLine(fileNO, dInjiLeft) '端点X座標の値
        PrintLine(fileNO, " 20")    '端点Y座標の値
        PrintLine(fileNO, dInjiTop) '端点Y座標の値
        PrintLine(fileNO, " 11")    '端点X座標
        PrintLine(fileNO, dInjiLeft + 18100) '端点X座標
        PrintLine(fileNO, " 21")    '端点Y座標の値
        PrintLine(fileNO, dInjiTop) '端点Y座標の値
        PrintLine(fileNO, "  0")    '該当なし

        PrintLine(fileNO, "LINE")   '文字列要素
        PrintLine(fileNO, "  8")    'もしくは文字ならば"TEXT"
        '文字列の存在するレイヤーのデータ
        PrintLine(fileNO, "11")     '第1点座標種類　
        PrintLine(fileNO, "  6")    '線種名のデータ '※3.12.17
        PrintLine(fileNO, "CONTINUOUS") '線種がボーダーならば
        PrintLine(fileNO, " 62")    '色番号のデータ
        PrintLine(fileNO, "     5") '色番号　＝　5 ライトブルー
        PrintLine(fileNO, " 10")    '端点X座標の値
        PrintLine(fileNO, dInjiLeft) '端点X座標の値
        PrintLine(fileNO, " 20")    '端点Y座標の値
        PrintLine(fileNO, dInjiWW1) '端点Y座標の値
        PrintLine(fileNO, " 11")    '端点X座標
        PrintLine(fileNO, dInjiLeft) '端点X座標
        PrintLine(fileNO, " 21")    '端点Y座標の値
        PrintLine(fileNO, dInjiTop) '端点Y座標の値
        PrintLine(fileNO, "  0")    '該当なし

        PrintLine(fileNO, "LINE")   '文字列要素
        PrintLine(fileNO, "  8")    'もしくは文字ならば"TEXT"
        '文字列の存在するレイヤーのデータ
        PrintLine(fileNO, "11")     '第1点座標種類　
        PrintLine(fileNO, "  6")    '線種名のデータ '※3.12.17
        PrintLine(fileNO, "CONTINUOUS") '線種がボーダーならば
        PrintLine(fileNO, " 62")    '色番号のデータ
        PrintLine(fileNO, "     5") '色番号　＝　5 ライトブルー
        PrintLine(fileNO, " 10")    '端点X座標の値
        PrintLine(fileNO, dInjiLeft + 18100) '端点X座標の値
        PrintLine(fileNO, " 20")    '端点Y座標の値
        PrintLine(fileNO, dInjiWW1) '端点Y座標の値
        PrintLine(fileNO, " 11")    '端点X座標
        PrintLine(fileNO, dInjiLeft + 18100) '端点X座標
        PrintLine(fileNO, " 21")    '端点Y座標の値
        PrintLine(fileNO, dInjiTop) '端点Y座標の値
        PrintLine(fileNO, "  0")    '該当なし
    End Sub
    '直線データの書き出し3
    Private Sub DXF_Hakidasi5()
        ' The same three sides as DXF_Hakidasi4, plus a divider at dInjiLeft + 9100 spanning
        ' dInjiWW2 to dInjiTop. With dInjiLeft = 0 the verticals sit at x 0, 9100 and 18100.
        PrintLine(fileNO, "LINE")   '文字列要素
        PrintLine(fileNO, "  8")    'もしくは文字ならば"TEXT"
        '文字列の存在するレイヤーのデータ
        PrintLine(fileNO, "11")     '第1点座標種類　
        PrintLine(fileNO, "  6")    '線種名のデータ '※3.12.17
        PrintLine(fileNO, "CONTINUOUS") '線種がボーダーならば
        PrintLine(fileNO, " 62")    '色番号のデータ
        PrintLine(fileNO, "     5") '色番号　＝　5 ライトブルー
        PrintLine(fileNO, " 10")    '端点X座標の値
        PrintLine(fileNO, dInjiLeft) '端点X座標の値
        PrintLine(fileNO, " 20")    '端点Y座標の値
        PrintLine(fileNO, dInjiTop) '端点Y座標の値
        PrintLine(fileNO, " 11")    '端点X座標
        PrintLine(fileNO, dInjiLeft + 18100) '端点X座標
        PrintLine(fileNO, " 21")    '端点Y座標の値
        PrintLine(fileNO, dInjiTop) '端点Y座標の値
        PrintLine(fileNO, "  0")    '該当なし

        PrintLine(fileNO, "LINE")   '文字列要素
        PrintLine(fileNO, "  8")    'もしくは文字ならば"TEXT"
        '文字列の存在するレイヤーのデータ
        PrintLine(fileNO, "11")     '第1点座標種類　
        PrintLine(fileNO, "  6")    '線種名のデータ '※3.12.17
        PrintLine(fileNO, "CONTINUOUS") '線種がボーダーならば
        PrintLine(fileNO, " 62")    '色番号のデータ
        PrintLine(fileNO, "     5") '色番号　＝　5 ライトブルー
        PrintLine(fileNO, " 10")    '端点X座標の値
        PrintLine(fileNO, dInjiLeft) '端点X座標の値
        PrintLine(fileNO, " 20")    '端点Y座標の値
        PrintLine(fileNO, dInjiWW1) '端点Y座標の値
        PrintLine(fileNO, " 11")    '端点X座標
        PrintLine(fileNO, dInjiLeft) '端点X座標
        PrintLine(fileNO, " 21")    '端点Y座標の値
        PrintLine(fileNO, dInjiTop) '端点Y座標の値
        PrintLine(fileNO, "  0")    '該当なし

        PrintLine(fileNO, "LINE")   '文字列要素
        PrintLine(fileNO, "  8")    'もしくは文字ならば"TEXT"
        '文字列の存在するレイヤーのデータ
        PrintLine(fileNO, "11")     '第1点座標種類　
        PrintLine(fileNO, "  6")    '線種名のデータ '※3.12.17
        PrintLine(fileNO, "CONTINUOUS") '線種がボーダーならば
        PrintLine(fileNO, " 62")    '色番号のデータ
        PrintLine(fileNO, "     5") '色番号　＝　5 ライトブルー
        PrintLine(fileNO, " 10")    '端点X座標の値
        PrintLine(fileNO, dInjiLeft + 18100) '端点X座標の値
        PrintLine(fileNO, " 20")    '端点Y座標の値
        PrintLine(fileNO, dInjiWW1) '端点Y座標の値
        PrintLine(fileNO, " 11")    '端点X座標
        PrintLine(fileNO, dInjiLeft + 18100) '端点X座標
        PrintLine(fileNO, " 21")    '端点Y座標の値
        PrintLine(fileNO, dInjiTop) '端点Y座標の値
        PrintLine(fileNO, "  0")    '該当なし

        PrintLine(fileNO, "LINE")   '文字列要素
        PrintLine(fileNO, "  8")    'もしくは文字ならば"TEXT"
        '文字列の存在するレイヤーのデータ
        PrintLine(fileNO, "11")     '第1点座標種類　
        PrintLine(fileNO, "  6")    '線種名のデータ '※3.12.17
        PrintLine(fileNO, "CONTINUOUS") '線種がボーダーならば
        PrintLine(fileNO, " 62")    '色番号のデータ
        PrintLine(fileNO, "     5") '色番号　＝　5 ライトブルー
        PrintLine(fileNO, " 10")    '端点X座標の値
        PrintLine(fileNO, dInjiLeft + 9100) '端点X座標の値
        PrintLine(fileNO, " 20")    '端点Y座標の値
        PrintLine(fileNO, dInjiWW2) '端点Y座標の値
        PrintLine(fileNO, " 11")    '端点X座標
        PrintLine(fileNO, dInjiLeft + 9100) '端点X座標
        PrintLine(fileNO, " 21")    '端点Y座標の値
        PrintLine(fileNO, dInjiTop) '端点Y座標の値
        PrintLine(fileNO, "  0")    '該当なし
    End Sub

End Class

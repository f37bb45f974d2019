''' <summary>
''' Holds the shared state of a floor-plan drawing tool that records wall and floor lines per storey
''' and checks overlapping walls. Drawn items live in CadData rows 1..LineCount, and imported
''' background drawing data lives in DxfData1-3, one array per floor, each with its own row count.
''' Many flags, settings and counters here are read and written by forms such as maincad. FileNew
''' puts this state and the main form's controls back to an empty project on floor 1. GentenIDOALL
''' shifts stored coordinates by GentenIDOX/GentenIDOY. KabeSeiri1 writes an orientation class into
''' column 12 of wall rows, and KabeSeiri3 depends on that column when it looks for overlapping
''' walls.
''' </summary>
Module Module1
    Public RirekiName As String = "" '履歴区分名称　2012/05/07　12カ月点検履歴名称
    Public GyokanChk As Boolean = False '暫定チェック用　2012/10/04　暫定C/K
    Public KoFormSettei(11, 1) '2012/11/06

    Public ZoGenChi(2) '2013/03/26　増改築情報テキスト読込用
    Public TagWbc As String = "NDk1MDUxNDg1NzU2NTU1Mw=="
    Public HyojiKakudairitu As Integer '2013/12/27

    Public KOJIFOLDACount As Integer '2013/4/18工事情報Ｂ項目数値用
    Public KOJIFOLDA(19) As String

    ''' <summary>
    ''' FileNew zeroes only indices 0-13, then stores an empty string in index 9 and 0 in index 16;
    ''' indices 14, 15 and 17-30 keep whatever they held before.
    ''' </summary>
    Public SutiNyurokuData(30) '2015/02/23 0902　数値入力データ格納 2015/9/19　SutiNyurokuData(7)=0
    Public SitumeiHyoHaba As Integer '2014/01/22 0901
    Public SutiNyurokuZahyo(3, 1)
    ''' <summary>
    ''' FileNew clears indices 0-15 to empty strings; index 16 is left as it was.
    ''' </summary>
    Public ZokuseiData(16)
    ''' <summary>
    ''' FileNew resets all 501 slots (0-500) to empty strings.
    ''' </summary>
    Public EhimeSyosiki(500)
    ''' <summary>
    ''' Only indices 1-3 are reset by FileNew; the shown code never touches index 0.
    ''' </summary>
    Public GaisyuChk(3) As Boolean
    Public HyojiGamenW As Integer '2015/02/03
    Public HyojiGamenH As Integer '2015/02/03
    Public RG1REED As String = "VENWNW5ldA=="
    Public RG2REED As String = "VXNlcg=="
    Public RG3REED As String = "UGFzc3dvcmQx"
    Public abdTvPw As String = "ODA4MjM1" '2017/08/18
    Public abeTvPw As String = "U29mdHdhcmVcVG1vVXNlclxUQ1Y1TkVUXFByb2plY3Q=" '2020/10/14
    Public abcTvPw As String = "ODQ2Nzg2NTM0NQ==" '2020/10/22
    Public JusokuKabeHantei(3, 1)
    Public KabeColorNO(60)
    Public SujikaiZusi(10)
    Public HAYAIMONOGATI As Boolean
    Public SankakuData(100, 2) As Single
    ''' <summary>
    ''' Untyped grid of 1001 rows by 30 columns. The shown loops use rows 1..LineCount and leave row
    ''' 0 alone except when clearing. Column 0 holds the item kind, and kind 4 is the one treated as
    ''' a wall. Columns 1-4 hold x1, y1, x2, y2. Column 8 is compared with Kaisu as the floor
    ''' number. Column 12 receives the orientation class from KabeSeiri1.
    ''' </summary>
    Public CadData(1000, 29)
    Public KabeData1(200, 29)
    Public KabeData2(200, 29)
    Public KabeData3(200, 29)
    ''' <summary>
    ''' Zeroed over its full 5 by 5 range by FileNew.
    ''' </summary>
    Public KyokaiData(4, 4)
    Public KanriPCname As String
    Public Hostname As String
    Public KidoTime As String
    Public KIdoDate As String
    Public YomikomiFileName As String
    Public FozonHenkoChk As Boolean '2010/09/17
    Public FozonHenkoChk2 As Boolean '2010/09/27
    Public TagWbb As Integer
    Public KabeIro As Integer
    Public KousyuKai As Object '2016.06.02
    Public KihonFolder As String
    Public HiutiSiyoBango(20)  '2016.07.12
    Public YukaSiyoBango(20)
    Public NanameMojiHyojiChk As Boolean
    Public YkabeMojiHyojiChk As Boolean
    Public KaitenChk As Boolean
    Public HooiKaiten As Object  '2016/08/05
    Public SutiNyurokuDataCount As Integer
    Public KabeSiyoHyoji As Object
    Public ZokuHenkoChk As Boolean
    Public DFGaisyuChk As Boolean
    Public HenkanSeido As Object
    Public SiyoYomikomiChk As Boolean
    Public TaiShindanKOHO As Object
    Public KisoBunRui As Object
    Public JisinTiikiKeisu As Object
    Public WSetugoNo As Object
    Public TasetuTiku As Object
    Public SekisetuHukasa As Object
    Public SaisinSekisetu As Object
    Public WYukaSiyo As Object
    Public WYukaSiyoHukinuke As Boolean
    Public Tiku10NenChk As Object
    Public KonKozoWarimasi As Object
    Public MenZai As Object
    Public Kaiko As Object
    Public YomiChk As Object
    Public SaisyoYomiChk As Boolean
    Public KabeRyoSanteiCHK As Boolean
    Public YukaMensekiSanteiCHK As Boolean
    Public GaiyoSetteiCHK As Boolean
    Public KabeColor As Object
    Public KabeBairitu As Object
    Public SankakuDataCount As Integer
    Public SankakuDataWX As Single
    Public SankakuDataWY As Single
    Public DfGRIDReg As Object
    Public DfGRID As Object
    Public GRID As Object
    Public HyojiZahyo As Object
    Public GRIDONCHK As Boolean
    Public KabeData1Count As Integer
    Public KabeData2Count As Integer
    Public KabeData3Count As Integer
    Public GRIDColorUpCHK As Boolean
    Public GridColor As Object
    ''' <summary>
    ''' FileNew sets this to 2, which matches the RadioButton２分割 selection and the "グリッド２分割" status
    ''' text it writes.
    ''' </summary>
    Public GridBunkatu As Integer
    Public Gosa As Integer
    ''' <summary>
    ''' Tolerance used by KabeSeiri3 when comparing wall coordinates. It is declared as Object, so
    ''' arithmetic on it is late-bound.
    ''' </summary>
    Public SakuzuGosa As Object
    Public IdoKakuninCHK As Boolean  '2016.01.05
    Public WorkLineCount As Integer
    ''' <summary>
    ''' Number of used rows in CadData, counted from row 1. Every loop over CadData here runs 1 To
    ''' LineCount.
    ''' </summary>
    Public LineCount As Integer
    Public KabeCount As Integer
    Public YukaGoseiCount As Integer
    Public SentakuYukaGoseiCount As Integer
    Public YukaKukakuCount As Integer
    Public SentakuYukaKukakuCount As Integer
    Public YukaKukakuHoko As Integer  '2010/02/06
    Public Kaku4Count As Integer
    Public SentakuKaku4Count As Integer
    Public Kaku3Count As Integer
    Public SentakuKaku3Count As Integer
    Public wxx1 As Object  '2010/02/26
    Public wxx2 As Object  '2010/02/26
    Public wxx3 As Object   '2010/02/26
    Public wyy1 As Object  '2010/02/26
    Public wyy2 As Object  '2010/02/26
    Public wyy3 As Object   '2010/02/26
    Public WWorkLine As Integer
    Public WWxx1 As Object
    Public WWxx2 As Object
    Public WWxx3 As Object
    Public WWyy1 As Object
    Public WWyy2 As Object
    Public WWyy3 As Object
    Public BukenName As String
    Public Situmei As String
    Public Situmei1 As String
    Public Situmei2 As String
    Public SitumeiHyoji As Object
    Public SitumeiHyoji1 As Object
    Public YukaZokuSei As Object
    Public NanameKabeUMU As Boolean
    Public YukaJuhukuUMU As Boolean
    Public JuhukuUMUChk As Boolean '2013/07/23　屋根重複チェック
    Public Zoom As Integer  '2010/06/22
    Public ZoomBaiRitu As Object  '2010/06/22
    Public HyojunBairitu As Object '2015/02/10
    Public BaiRitu As Object '2015/02/10
    Public scaleFactor As Double = 0 '2016/02/22 VELRAVEL5
    Public ScaleHyoji As Object  '2010/09/24
    Public GenTenSousaCHK As Boolean  '2010/08/27
    Public GenTenSousaX As Object  '2010/08/27
    Public GenTenSousaY As Object  '2010/08/27
    ''' <summary>
    ''' When True, GentenIDOALL shifts the data of every floor; when False, only the floor selected
    ''' by Kaisu is shifted.
    ''' </summary>
    Public GenTenIDO_AllCHK As Boolean  '2010/10/29
    Public JikuHyoji As Integer  '2010/11/03
    Public ZokuseiHensyuFormChk As Boolean  '2010/12/21
    Public ZokuseiHensyu1FormChk As Boolean  '2012/03/15
    Public FromZokuseiHensyu1 As Integer  '2012/03/16
    ''' <summary>
    ''' Offset added by GentenIDOALL to X coordinates (this field) and to Y coordinates
    ''' (GentenIDOY). FileNew resets both to 0.
    ''' </summary>
    Public GentenIDOX As Object  '2010/12/24
    Public GentenIDOY As Object  '2010/12/24
    Public GentenIDOChk As Boolean  '2010/12/25
    Public Kijunten As Integer '2016/06/19
    Public PointStyle As Integer '2015/04/14
    Public WorkStyle As Integer
    Public WorkSentakuSyile As Integer
    Public SankakuChk As Integer
    Public KankyoChk As Boolean
    Public ptStart As Point
    Public ptEnd As Point
    Public SentakuZumiChk As Boolean
    Public JusokuChk As Boolean
    Public PTypeChk As Integer
    Public HelpFormChk As Boolean
    Public KeisanKekkaFormChk As Boolean
    Public YomikomiFormChk As Boolean
    Public KankyoFormChk As Boolean
    Public DriveFormChk As Boolean
    Public VersionFormChk As Boolean
    Public UserFormChk As Boolean
    Public InsatuFormChk As Boolean
    Public SekeiFormChk As Boolean
    Public OffsetFormChk As Boolean
    Public HeikoHukusyaChk As Boolean
    Public HiutiChk As Object
    Public HiutiNO As Object
    Public HiutiSyurui As Object
    Public Oset As Object
    Public CopyMoveChk As Integer
    Public KekkaFormChk As Object
    Public KabeNyoryokuNO As Object
    Public JidoHozonChk As Boolean
    Public JidoHozonTime As Object
    Public HozonTime As Object
    ''' <summary>
    ''' Current floor number. FileNew sets it to 1. GentenIDOALL uses values 1-3 to choose a DXF
    ''' array or to match CadData column 8.
    ''' </summary>
    Public Kaisu As Integer
    Public JibanBairitu As Object
    Public YaneSyurui As Object
    Public Kaidate As Object
    Public TakakuCount As Object
    Public FileChk As Object
    Public DATADRIVE As String
    Public DXFDRIVE As String
    Public WEEDRIVE As String
    Public FileName As String
    Public YomiFileName As String
    Public FileDXFName As String
    Public FileName2 As String
    Public PASSWORD1 As String
    Public PASSWORD3 As String
    Public VERSION As String
    Public VERSIONSUB As String
    Public Siyoban As String
    Public HozonCHK As Boolean
    Public DXF_IdoChk As Boolean
    Public DXF_HyojiChk As Boolean
    Public DXF_YomikomiChk As Boolean
    Public DXF_GentenIchi As Object
    ''' <summary>
    ''' Row counts for DxfData1, DxfData2 and DxfData3 (this field and the next two). Rows are used
    ''' from 1 to the count. These fields are declared as Object, so the "&gt; 0" tests and the For
    ''' bounds are late-bound.
    ''' </summary>
    Public DxfData1count As Object
    Public DxfData2count As Object
    Public DxfData3count As Object
    Public DxfHasiraHaba As Object
    Public DxfCADType As Object
    Public DxfMojiSu As Object
    Public SaisyoChk As Boolean
    Public Saisyo1Chk As Boolean
    Public SaisyoScaleChk As Boolean
    Public bDown As Boolean
    Public TansenSakujoChk As Boolean
    Public EriaSerchChk As Boolean
    Public DrawstyleChk As Boolean
    Public ShiftDownChk As Boolean
    Public FromLoadChk As Boolean
    Public IdoHukusyaChk As Boolean
    Public Sankaku As Object
    Public bbChk As Object
    Public LLL As Integer
    Public MMM As Integer
    Public L1 As Object
    Public L2 As Object
    Public L3 As Object
    Public L4 As Object
    Public LCount As Object
    Public SumiKakuChk As Boolean
    Public XTori As Object
    Public YTori As Object
    Public NTori As Object
    Public HariXWidth2 As Object
    Public HariYWidth2 As Object
    Public SanteiKai As Integer
    Public KabeBaiHyoji As Integer
    Public HiutiBangoIN As Object
    Public HiutiBangoOUT As Object
    Public HiutiMenseki As Object
    Public HiutiYukaBairitu As Object
    Public YukaNagasa As Object
    Public KaiHyoji As Integer
    Public FocusCHK As Boolean
    Public ZokuseiHensyuChk As Boolean
    Public DfRekkaKeisu As Object
    Public SindanNaiyoChk As Object
    Public HasiraHabaChk As Object
    Public HasiraHaba As Object
    Public SiyobanChk As Boolean
    Public TarekabeAtu As Object
    Public TareKosiBetu As Object
    Public GentenX As Double = 0
    Public GentenY As Double = 0
    Public drawFlag As Boolean = False
    Public ptSakuzu(100) As Point
    Public OsetHiuti(1)
    Public YukaSyuturyokuData1(100, 9)
    Public YukaSyuturyokuData2(100, 9)
    Public YukaSyuturyokuData3(100, 9)
    Public YukaMaisu(3)
    Public SumYukaMenseki(3)
    Public DfTanpenWarimasi(3)
    Public Komoku(15)
    Public TakakuX(100)
    Public TakakuY(100)
    Public MaxWidthX1(3)
    Public MaxWidthX2(3)
    Public MaxWidthY1(3)
    Public MaxWidthY2(3)
    Public TaihiDRIVE As String = ""
    Public Time_PASSWORD(3)
    ''' <summary>
    ''' Background drawing data per floor, 1001 rows by 10 columns. Column 0 is the entity kind.
    ''' Kind 1 stores two points in columns 1-4, while kinds 2 and 3 store one point in columns 1-2;
    ''' that layout is what GentenIDOALL relies on.
    ''' </summary>
    Public DxfData1(1000, 9)
    Public DxfData2(1000, 9)
    Public DxfData3(1000, 9)
    Public DxfWidthX(1)
    Public DxfHeightX(1)
    Public DxfWidthY(1)
    Public DxfHeightY(1)
    Public Saisyo2Chk As Boolean = True
    ''' <summary>
    ''' FileNew resets indices 1-3 of this array and of SaisyoHyoji1; index 0 is not touched by the
    ''' shown code.
    ''' </summary>
    Public SaisyoHyoji(3) As Boolean
    Public SaisyoHyoji1(3) As Boolean
    Public XWidth1(3)
    Public XWidth2(3)
    Public XWidth3(3)
    Public YWidth1(3)
    Public YWidth2(3)
    Public YWidth3(3)
    ''' <summary>
    ''' Input code for KabeTuyosaSantei, compared as text. The result of the lookup is written to
    ''' KabeKyodo2.
    ''' </summary>
    Public KabeKyodo1 As String = ""
    Public KabeKyodo2 As String = ""
    Public KankyoSettei(500) As String
    Public YukaBango(3)
    Public YukaGoseiBairitu(3)
    Public TairyokuSenUMU(2)
    Public HiutiUMU(2)
    Public YukaGoseiUMU(2)
    Public YukaKukakuUMU(2)
    ''' <summary>
    ''' Resets module state and the main form to a blank single-floor project in a set order: first
    ''' flags and counters, then every data array, then toolbar, menu and radio controls, then text
    ''' fields, and finally status-bar text for the starting input mode. Each radio button it checks
    ''' is paired with an assignment to its module variable, so the form and the variables agree
    ''' afterwards.
    ''' </summary>
    Public Sub FileNew()
        Dim i As Integer
        Dim j As Integer
        ' Saisyo1Chk stays True while the controls below are being reset and is set back to False
        ' near the end of this method. In the same way, FromLoadChk is cleared again near the end.
        If Saisyo1Chk = False Then
            Saisyo1Chk = True
            FromLoadChk = False
        End If
        maincad.main_bord.Image = Nothing
        maincad.Text = "耐震診断Converter5"
        BukenName = ""
        zokuseihensyu.Radio色0.Checked = True
        KabeIro = 0
        GentenIDOChk = False
        ZokuHenkoChk = False
        YukaZokuSei = 0
        KaitenChk = False
        DfRekkaKeisu = 0
        ZokuseiHensyuChk = False
        bDown = False
        ZokuseiHensyuFormChk = False
        KeisanKekkaFormChk = False
        InsatuFormChk = False
        YomikomiFormChk = False
        KankyoFormChk = False
        DriveFormChk = False
        VersionFormChk = False
        UserFormChk = False
        SekeiFormChk = False
        OffsetFormChk = False
        JusokuChk = False
        GenTenSousaCHK = False
        SiyoYomikomiChk = False
        ' GaisyuChk(0) is not reset here.
        GaisyuChk(1) = False
        GaisyuChk(2) = False
        GaisyuChk(3) = False
        KabeRyoSanteiCHK = False
        YukaMensekiSanteiCHK = False
        maincad.補助線表示ToolStripMenuItem.Checked = True    '2010/08/25
        ' This menu item is unchecked here and checked again further down, so it ends up checked
        ' once FileNew returns.
        maincad.床外周ライン表示ToolStripMenu.Checked = False    '2010/09/08
        TansenSakujoChk = False
        EriaSerchChk = False
        ShiftDownChk = False
        IdoHukusyaChk = False
        WorkSentakuSyile = 0
        SaisyoChk = False      '2013/03/22　データ無い場合実行
        HeikoHukusyaChk = False
        CopyMoveChk = 0
        SankakuChk = 0
        maincad.属性編集ToolStripMenuItem.Enabled = False
        LineCount = 0
        YukaGoseiCount = 0
        YukaKukakuCount = 0
        Kaku4Count = 0
        SentakuKaku4Count = 0
        Kaku3Count = 0
        SentakuKaku3Count = 0
        Sankaku = 0        '2011/10/13
        DXF_HyojiChk = False        '2011/10/26
        DXF_YomikomiChk = False        '2011/10/26
        DXF_IdoChk = False        '2011/12/01
        HiutiNO = 0        '2011/10/27
        HiutiSyurui = 0        '2011/10/27
        GentenIDOX = 0        '2010/12/24
        GentenIDOY = 0
        Oset = 0        '2011/06/06
        OsetHiuti(0) = 0
        OsetHiuti(1) = 0
        KabeData1Count = 0
        KabeData2Count = 0
        KabeData3Count = 0
        ' Clears the summed floor area for slots 0-3.
        For j = 0 To 3                '2010/01/28
            SumYukaMenseki(j) = 0
        Next
        DxfData1count = 0
        DxfData2count = 0
        DxfData3count = 0
        ' Clears all 1001 rows of all three DXF arrays. The counts set to 0 just above already
        ' make the old rows unused; this loop also wipes their contents.
        For j = 0 To 1000        '2013/03/11
            For i = 0 To 9
                DxfData1(j, i) = 0
                DxfData2(j, i) = 0
                DxfData3(j, i) = 0
            Next i
        Next j
        maincad.RadioButtonグリッド.Checked = True
        maincad.Panelグリッド分割.Enabled = False
        maincad.RadioButton２分割.Checked = True '2014/02/06
        GridBunkatu = 2        '2010/11/27
        maincad.RadioButton当階.Checked = True   '2014/02/11
        maincad.RadioButton当階.Enabled = True   '2014/02/11
        maincad.RadioButton上階.Enabled = True   '2014/02/11
        maincad.RadioButton下階.Enabled = True   '2014/02/11
        maincad.ToolStrip概要.Checked = True       '2011/02/02
        maincad.ToolStrip概要.Image = My.Resources.Resources.Settei2 '2011/02/02
        maincad.ToolStrip１階.Image = My.Resources.Resources.K1f1
        maincad.ToolStrip２階.Image = My.Resources.Resources.K2f1
        maincad.ToolStrip３階.Image = My.Resources.Resources.K3f1
        ' Hides the result group boxes, the coordinate/area panel and the drawing board before the
        ' tab control is shown.
        maincad.GroupBox1.Visible = False      '2015/02/03 壁量と耐力壁長さ
        maincad.GroupBox2.Visible = False      '2015/02/03 周辺情報
        maincad.Panel座標面積.Visible = False        '2015/04/09 座標面積
        maincad.main_bord.Visible = False          '2014/02/09
        ' DoEvents lets pending window messages run here, so the hidden board is processed before
        ' the input panels are disabled and the tabs are brought forward.
        Application.DoEvents()                    '2014/02/09
        maincad.Panel入力状態.Enabled = False
        maincad.Panelグリッド分割.Enabled = False
        maincad.Panel上下階枠.Enabled = False
        Application.DoEvents()              '2011/02/10
        maincad.TabControl1.Visible = True        '2014/02/09
        ' Always returns the user to the first tab page.
        maincad.TabControl1.SelectedTab = maincad.TabControl1.TabPages(0) '2022/08/11
        maincad.StatusStrip1.Visible = False
        maincad.List室名一覧.Visible = False    '2011/01/11
        ' Only the floor-1 button stays enabled, which fits Kaisu = 1 and Kaidate = 0 set further
        ' down.
        maincad.ToolStrip１階.Enabled = True
        maincad.ToolStrip２階.Enabled = False
        maincad.ToolStrip３階.Enabled = False
        maincad.ToolStrip戻る.Enabled = False        '2014/05/02
        maincad.戻るToolStripMenuItem.Enabled = False
        maincad.ToolStrip再表示.Enabled = False        '2014/07/22
        maincad.ToolStrip標準.Enabled = False
        maincad.ToolStrip拡大１.Enabled = False
        maincad.ToolStrip縮小.Enabled = False
        maincad.ToolStrip拡大２.Enabled = False
        maincad.ToolStrip上移動.Enabled = False
        maincad.ToolStrip下移動.Enabled = False
        maincad.ToolStrip左移動.Enabled = False
        maincad.ToolStrip右移動.Enabled = False
        maincad.編集ToolStripMenuItem.Enabled = False
        maincad.表示ToolStripMenuItem.Enabled = False
        maincad.床外周ライン表示ToolStripMenu.Checked = True     '2015/04/09
        maincad.バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False
        maincad.WEEデータ出力ToolStripMenu.Enabled = False
        maincad.ＤＸＦ出力ToolStripMenuItem.Enabled = False
        maincad.読込バックデータ保存ToolStripMenuItem.Enabled = False        '2011/02/02
        maincad.読込バックデータ破棄ToolStripMenuItem.Enabled = False        '2011/02/02
        maincad.壁重複整理ToolStripMenuItem.Enabled = False        '2011/03/20
        maincad.部屋整理ToolStripMenuItem.Enabled = False        '2011/08/02
        maincad.ToolStripStatusLabel1.Text = ""    '2010/03/04
        maincad.ToolStripStatusLabel2.Text = ""
        maincad.ToolStripStatusLabel3.Text = ""
        maincad.ToolStripStatusLabel4.Text = ""
        maincad.StatusStrip1.Visible = False
        maincad.床入力時柱壁表示ToolStripMenuItem.Checked = True    '2010/04/05
        maincad.一般表示ToolStripMenuItem.Checked = True            '2013/06/24
        maincad.一般バックデータ表示ToolStripMenuItem.Checked = False      '2012/07/10
        maincad.バックデータ表示ToolStripMenuItem.Checked = False        '2011/02/02
        maincad.ToolStripSeparator27.Visible = False        '2013/06/24
        maincad.一般表示ToolStripMenuItem.Visible = False        '2013/06/24
        maincad.一般バックデータ表示ToolStripMenuItem.Visible = False      '2013/06/24
        maincad.バックデータ表示ToolStripMenuItem.Visible = False      '2013/06/24
        maincad.外周ライン外削除確認ToolStripMenuItem.Visible = False    '2014/09/12
        maincad.原点移動ToolStripMenuItem.Enabled = False    '2011/06/06
        maincad.データ２点移動ToolStripMenuItem.Enabled = False    '2012/08/30

        maincad.表示座標範囲線表示ToolStripMenuItem.Checked = False    '2014/12/06
        maincad.建物外周３ｍ線表示ToolStripMenuItem.Checked = False    '2014/12/09
        maincad.表示座標範囲線削除ToolStripMenuItem.Enabled = False    '2014/12/06
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        maincad.Radio接合一般１.Checked = True  '2013/04/02
        ' Each radio button default below is followed by the matching module value. For example,
        ' Radio接合一般１ goes with WSetugoNo = 1 and Radio平家建 goes with Kaidate = 0.
        WSetugoNo = 1   '2013/04/02
        maincad.Radio在来軸組.Checked = True  '2013/04/02 
        TaiShindanKOHO = 1   '2013/04/02
        maincad.Radio床仕様１.Checked = True  '2013/04/02 
        WYukaSiyo = 1   '2013/04/02
        maincad.Radio軽い建物.Checked = True  '2013/04/02 
        YaneSyurui = 0 '2011/08/15
        maincad.Radio平家建.Checked = True  '2013/04/02 
        Kaidate = 0 '2011/08/15
        maincad.Check非木造割増.Checked = False '2011/05/18  20160219tcv5 
        KonKozoWarimasi = 1 '2011/05/18  20160219tcv5 #2 
        maincad.Radio現況診断.Checked = True  '2015/06/09
        SindanNaiyoChk = 0 '2015/06/09
        maincad.Radio講習会3.Checked = True  '2014/01/10　0501
        maincad.Check震度液状1.Checked = False '2016.07.19
        maincad.Check震度液状2.Checked = False '2016.07.19
        maincad.Radio地盤割増1.Checked = True  '2013/04/02
        JibanBairitu = 1    '2013/04/02
        maincad.Radio基礎1.Checked = True  '2013/04/02
        KisoBunRui = 1   '2013/04/02
        maincad.Radio築10年未満.Checked = True '2013/04/02 '2010/03/21
        maincad.Radio築10年以上.Checked = True '2013/04/02 '2010/03/21
        ' Tiku10NenChk becomes 1 after both age radio buttons above have been set.
        Tiku10NenChk = 1  '2013/04/02   '2010/03/21   '2019/11/01
        maincad.Radio柱120未満.Checked = True  '2013/06/25
        HasiraHabaChk = 1  '2013/06/25
        maincad.Radio地域係数10.Checked = True
        JisinTiikiKeisu = 1
        maincad.Radio積雪一般.Checked = True     '2011/08/17
        TasetuTiku = 1        '2011/08/17
        maincad.Check４ｍ吹抜.Checked = False '2016.07.28
        WYukaSiyoHukinuke = False '2016.07.28
        maincad.Text建物名称.Text = ""
        maincad.Text所在地.Text = ""
        maincad.Text依頼者.Text = ""
        maincad.Text診断者名前.Text = ""
        maincad.Text診断者所属.Text = ""
        maincad.Text診断者連絡先.Text = ""
        maincad.Text診断者電話.Text = ""
        maincad.Text築年.Text = ""
        maincad.Combo屋根仕様.SelectedIndex = -1 '2020/06/30
        maincad.Combo壁仕様.SelectedIndex = -1       '2019/08/26
        maincad.Combo築年数.SelectedIndex = -1       '2020/11/11
        maincad.Text調査年月日1.Text = ""       '2020/10/20
        maincad.Text調査年月日2.Text = ""       '2020/10/20
        maincad.Text調査年月日3.Text = ""       '2020/10/20
        maincad.Text地盤注意事項.Text = ""       '2019/10/28
        maincad.Text地形注意事項.Text = ""       '2019/10/28
        maincad.Text基礎注意事項.Text = ""       '2019/10/28
        maincad.Textその他注意事項.Text = ""
        maincad.Radio地盤良い.Checked = True       '2011/08/17
        maincad.Radio地形平坦.Checked = True       '2011/08/17
        maincad.Radio基礎鉄筋１.Checked = True  '2015/06/16
        maincad.Panel計測.Visible = False '2014/01/14
        maincad.Label計測表示.Text = ""
        maincad.Panel属性移動.Visible = False   '2012/08/30
        maincad.Text属性移動Ｘ.Text = ""   '2012/09/06
        maincad.Text属性移動Ｙ.Text = ""   '2012/09/06
        maincad.RadioButton通り芯入力.Enabled = False   '2023/07/07
        maincad.RadioButton梁入力.Enabled = False   '2016/07/29

        ' The grid size is restored from the registered default DfGRIDReg and displayed in the
        ' text box. Because DfGRID is an Object, it is converted to text when assigned.
        DfGRID = DfGRIDReg
        maincad.Text１間寸法.Text = DfGRID
        Kaisu = 1
        ' The integer 0 is converted to the text "0" when it is assigned to these labels.
        maincad.LabelＸ座標.Text = 0     '2010/02/12
        maincad.LabelＹ座標.Text = 0     '2010/02/12
        maincad.LabelＸ座標D.Text = 0     '2010/02/12
        maincad.LabelＹ座標D.Text = 0     '2010/02/12
        maincad.Label壁量Ｘ.Text = 0     '2010/03/05
        maincad.Label壁量Ｙ.Text = 0     '2010/03/05
        ' Clears every row of CadData, including row 0. LineCount was already set to 0 above, so
        ' no rows are considered in use afterwards.
        For j = 0 To 1000
            For i = 0 To 29
                CadData(j, i) = 0
            Next
        Next
        For j = 0 To 4
            For i = 0 To 4
                KyokaiData(j, i) = 0        '2010/01/18
            Next
        Next
        bbChk = 0    '2011/02/26
        For i = 1 To 3        '2010/12/09
            SaisyoHyoji(i) = False  '2010/12/09
            SaisyoHyoji1(i) = False  '2010/12/09
        Next i
        For i = 0 To 15        '2010/05/02
            ZokuseiData(i) = ""
        Next i
        ' The later assignments overwrite part of this range: index 9 becomes an empty string, and
        ' index 16, which lies outside the loop, is set to 0.
        For i = 0 To 13
            SutiNyurokuData(i) = 0       '2015/02/21
        Next i
        SutiNyurokuData(9) = ""
        SutiNyurokuData(16) = 0        '2015/02/02
        For i = 0 To 500
            EhimeSyosiki(i) = ""
        Next i
        SekisetuHukasa = 0
        HozonCHK = False
        GaiyoSetteiCHK = False        '2013/08/06
        FromLoadChk = False
        KabeSiyoHyoji = 0        '2013/08/06
        ' Resets the axis display setting to 4.
        JikuHyoji = 4         '2010/11/03
        Saisyo1Chk = False           '2010/01/20
        SaisyoChk = False      '2013/03/22　データ無い場合実行

        ' The four status labels describe the starting mode: the prompt to click the start of a
        ' rectangle, floor input, rectangular floor, and a grid split into 2.
        maincad.ToolStripStatusLabel1.Text = "　四角の始点を左クリック"    '2010/03/04
        maincad.ToolStripStatusLabel2.Text = "床入力"
        maincad.ToolStripStatusLabel3.Text = "四角床"
        maincad.ToolStripStatusLabel4.Text = "グリッド２分割"

        maincad.RadioButton補助線.Enabled = True    '2010/03/04
        maincad.RadioButton三角編集.Enabled = True   ' 2016.12.20
        maincad.Panel設計概要.Visible = True          '2020/01/28
        ' GRIDONCHK is not changed by FileNew, so the grid-display menu check carries over from
        ' the previous project.
        If GRIDONCHK = True Then
            maincad.グリッド表示ToolStripMenuItem.Checked = True
        Else                                               '2013/02/15
            maincad.グリッド表示ToolStripMenuItem.Checked = False
        End If                                             '2013/02/15
    End Sub
    ''' <summary>
    ''' Adds GentenIDOX/GentenIDOY to stored coordinates. If the background-data menu item is
    ''' checked, the shift goes to the DXF arrays; otherwise it goes to CadData. GenTenIDO_AllCHK
    ''' decides whether every floor is shifted or only the floor given by Kaisu. Nothing else
    ''' changes, and the method does not redraw the screen.
    ''' </summary>
    Public Sub GentenIDOALL()
        If maincad.バックデータ表示ToolStripMenuItem.Checked = True Then        '2019/12/24
            Dim j As Integer
            ' All-floors branch: each of the three DXF arrays is walked from row 1 to its own
            ' count.
            If GenTenIDO_AllCHK = True Then
                If DxfData1count > 0 Then
                    For j = 1 To DxfData1count
                        ' Kind 1 moves both endpoints, while kinds 2 and 3 move only their single
                        ' point; rows of any other kind stay where they are. Example: GentenIDOX =
                        ' 910 and GentenIDOY = -455 turn a kind-1 row (0, 0, 1820, 0) into (910,
                        ' -455, 2730, -455).
                        If DxfData1(j, 0) = 1 Then
                            DxfData1(j, 1) = DxfData1(j, 1) + GentenIDOX
                            DxfData1(j, 3) = DxfData1(j, 3) + GentenIDOX
                            DxfData1(j, 2) = DxfData1(j, 2) + GentenIDOY
                            DxfData1(j, 4) = DxfData1(j, 4) + GentenIDOY
                        ElseIf DxfData1(j, 0) = 2 Then
                            DxfData1(j, 1) = DxfData1(j, 1) + GentenIDOX
                            DxfData1(j, 2) = DxfData1(j, 2) + GentenIDOY
                        ElseIf DxfData1(j, 0) = 3 Then
                            DxfData1(j, 1) = DxfData1(j, 1) + GentenIDOX
                            DxfData1(j, 2) = DxfData1(j, 2) + GentenIDOY
                        End If
                    Next
                End If
                If DxfData2count > 0 Then
                    For j = 1 To DxfData2count
                        If DxfData2(j, 0) = 1 Then
                            DxfData2(j, 1) = DxfData2(j, 1) + GentenIDOX
                            DxfData2(j, 3) = DxfData2(j, 3) + GentenIDOX
                            DxfData2(j, 2) = DxfData2(j, 2) + GentenIDOY
                            DxfData2(j, 4) = DxfData2(j, 4) + GentenIDOY
                        ElseIf DxfData2(j, 0) = 2 Then
                            DxfData2(j, 1) = DxfData2(j, 1) + GentenIDOX
                            DxfData2(j, 2) = DxfData2(j, 2) + GentenIDOY
                        ElseIf DxfData2(j, 0) = 3 Then
                            DxfData2(j, 1) = DxfData2(j, 1) + GentenIDOX
                            DxfData2(j, 2) = DxfData2(j, 2) + GentenIDOY
                        End If
                    Next
                End If
                If DxfData3count > 0 Then
                    For j = 1 To DxfData3count
                        If DxfData3(j, 0) = 1 Then
                            DxfData3(j, 1) = DxfData3(j, 1) + GentenIDOX
                            DxfData3(j, 3) = DxfData3(j, 3) + GentenIDOX
                            DxfData3(j, 2) = DxfData3(j, 2) + GentenIDOY
                            DxfData3(j, 4) = DxfData3(j, 4) + GentenIDOY
                        ElseIf DxfData3(j, 0) = 2 Then
                            DxfData3(j, 1) = DxfData3(j, 1) + GentenIDOX
                            DxfData3(j, 2) = DxfData3(j, 2) + GentenIDOY
                        ElseIf DxfData3(j, 0) = 3 Then
                            DxfData3(j, 1) = DxfData3(j, 1) + GentenIDOX
                            DxfData3(j, 2) = DxfData3(j, 2) + GentenIDOY
                        End If
                    Next
                End If
            Else
                ' Single-floor branch: Kaisu picks DxfData1, 2 or 3. For any other Kaisu value,
                ' nothing is moved.
                If Kaisu = 1 Then
                    If DxfData1count > 0 Then
                        For j = 1 To DxfData1count
                            If DxfData1(j, 0) = 1 Then
                                DxfData1(j, 1) = DxfData1(j, 1) + GentenIDOX
                                DxfData1(j, 3) = DxfData1(j, 3) + GentenIDOX
                                DxfData1(j, 2) = DxfData1(j, 2) + GentenIDOY
                                DxfData1(j, 4) = DxfData1(j, 4) + GentenIDOY
                            ElseIf DxfData1(j, 0) = 2 Then
                                DxfData1(j, 1) = DxfData1(j, 1) + GentenIDOX
                                DxfData1(j, 2) = DxfData1(j, 2) + GentenIDOY
                            ElseIf DxfData1(j, 0) = 3 Then
                                DxfData1(j, 1) = DxfData1(j, 1) + GentenIDOX
                                DxfData1(j, 2) = DxfData1(j, 2) + GentenIDOY
                            End If
                        Next
                    End If
                ElseIf Kaisu = 2 Then
                    If DxfData2count > 0 Then
                        For j = 1 To DxfData2count
                            If DxfData2(j, 0) = 1 Then
                                DxfData2(j, 1) = DxfData2(j, 1) + GentenIDOX
                                DxfData2(j, 3) = DxfData2(j, 3) + GentenIDOX
                                DxfData2(j, 2) = DxfData2(j, 2) + GentenIDOY
                                DxfData2(j, 4) = DxfData2(j, 4) + GentenIDOY
                            ElseIf DxfData2(j, 0) = 2 Then
                                DxfData2(j, 1) = DxfData2(j, 1) + GentenIDOX
                                DxfData2(j, 2) = DxfData2(j, 2) + GentenIDOY
                            ElseIf DxfData2(j, 0) = 3 Then
                                DxfData2(j, 1) = DxfData2(j, 1) + GentenIDOX
                                DxfData2(j, 2) = DxfData2(j, 2) + GentenIDOY
                            End If
                        Next
                    End If
                ElseIf Kaisu = 3 Then
                    If DxfData3count > 0 Then
                        For j = 1 To DxfData3count
                            If DxfData3(j, 0) = 1 Then
                                DxfData3(j, 1) = DxfData3(j, 1) + GentenIDOX
                                DxfData3(j, 3) = DxfData3(j, 3) + GentenIDOX
                                DxfData3(j, 2) = DxfData3(j, 2) + GentenIDOY
                                DxfData3(j, 4) = DxfData3(j, 4) + GentenIDOY
                            ElseIf DxfData3(j, 0) = 2 Then
                                DxfData3(j, 1) = DxfData3(j, 1) + GentenIDOX
                                DxfData3(j, 2) = DxfData3(j, 2) + GentenIDOY
                            ElseIf DxfData3(j, 0) = 3 Then
                                DxfData3(j, 1) = DxfData3(j, 1) + GentenIDOX
                                DxfData3(j, 2) = DxfData3(j, 2) + GentenIDOY
                            End If
                        Next
                    End If
                End If
            End If
        Else
            ' CadData branch: when all floors are chosen, every row from 1 to LineCount is shifted
            ' at both endpoints, whatever its kind.
            If GenTenIDO_AllCHK = True Then
                If LineCount <> 0 Then        '2011/02/10
                    For j = 1 To LineCount
                        CadData(j, 1) = CadData(j, 1) + GentenIDOX
                        CadData(j, 3) = CadData(j, 3) + GentenIDOX
                        CadData(j, 2) = CadData(j, 2) + GentenIDOY
                        CadData(j, 4) = CadData(j, 4) + GentenIDOY
                    Next
                End If
            Else
                If LineCount <> 0 Then        '2011/02/10
                    For j = 1 To LineCount
                        ' When only the current floor is chosen, a row is shifted only if its
                        ' column 8 equals Kaisu.
                        If CadData(j, 8) = Kaisu Then        '2014/07/11
                            CadData(j, 1) = CadData(j, 1) + GentenIDOX
                            CadData(j, 3) = CadData(j, 3) + GentenIDOX
                            CadData(j, 2) = CadData(j, 2) + GentenIDOY
                            CadData(j, 4) = CadData(j, 4) + GentenIDOY
                        End If
                    Next
                End If
            End If
        End If
    End Sub
    Public Sub NanameDesumiARI()
    End Sub
    Public Sub NanameDesumiNASHI()
    End Sub
    Public Sub NanameL()
    End Sub
    Public Sub KabeTairyokuTeigen()
    End Sub
    Public Sub KabeTairyokuTeigen2()
    End Sub
    ''' <summary>
    ''' Turns a wall code string in KabeKyodo1 into a strength value string in KabeKyodo2. Codes
    ''' "2"-"45" map to the fixed values listed below, for example "15" gives "4.8" and "23" gives
    ''' "9.6". Codes "0", "1", "58", "59" and "60", and any other text, give "0". The match is exact
    ''' string equality, so "05", " 5" or an empty string all give "0". KabeKyodo2 is set to "0"
    ''' before the checks, so it always holds a defined value when the method returns.
    ''' </summary>
    Public Sub KabeTuyosaSantei()
        KabeKyodo2 = "0"
        If KabeKyodo1 = "0" Then
            KabeKyodo2 = "0"
        ElseIf KabeKyodo1 = "1" Then
            KabeKyodo2 = "0"
        ElseIf KabeKyodo1 = "2" Then
            KabeKyodo2 = "2.4"
        ElseIf KabeKyodo1 = "3" Then
            KabeKyodo2 = "1.5"
        ElseIf KabeKyodo1 = "4" Then
            KabeKyodo2 = "2.8"
        ElseIf KabeKyodo1 = "5" Then
            KabeKyodo2 = "1.8"
        ElseIf KabeKyodo1 = "6" Then
            KabeKyodo2 = "3.5"
        ElseIf KabeKyodo1 = "7" Then
            KabeKyodo2 = "2.2"
        ElseIf KabeKyodo1 = "8" Then
            KabeKyodo2 = "3.9"
        ElseIf KabeKyodo1 = "9" Then
            KabeKyodo2 = "2.5"
        ElseIf KabeKyodo1 = "10" Then
            KabeKyodo2 = "1.6"
        ElseIf KabeKyodo1 = "11" Then
            KabeKyodo2 = "3.2"
        ElseIf KabeKyodo1 = "12" Then
            KabeKyodo2 = "1.6"
        ElseIf KabeKyodo1 = "13" Then
            KabeKyodo2 = "3.2"
        ElseIf KabeKyodo1 = "14" Then
            KabeKyodo2 = "2.4"
        ElseIf KabeKyodo1 = "15" Then
            KabeKyodo2 = "4.8"
        ElseIf KabeKyodo1 = "16" Then
            KabeKyodo2 = "1.9"
        ElseIf KabeKyodo1 = "17" Then
            KabeKyodo2 = "3.8"
        ElseIf KabeKyodo1 = "18" Then
            KabeKyodo2 = "3.2"
        ElseIf KabeKyodo1 = "19" Then
            KabeKyodo2 = "6.4"
        ElseIf KabeKyodo1 = "20" Then
            KabeKyodo2 = "2.6"
        ElseIf KabeKyodo1 = "21" Then
            KabeKyodo2 = "5.2"
        ElseIf KabeKyodo1 = "22" Then
            KabeKyodo2 = "4.8"
        ElseIf KabeKyodo1 = "23" Then
            KabeKyodo2 = "9.6"
        ElseIf KabeKyodo1 = "24" Then
            KabeKyodo2 = "1.3"
        ElseIf KabeKyodo1 = "25" Then
            KabeKyodo2 = "0.8"
        ElseIf KabeKyodo1 = "26" Then
            KabeKyodo2 = "5.2"
        ElseIf KabeKyodo1 = "27" Then
            KabeKyodo2 = "1.5"
        ElseIf KabeKyodo1 = "28" Then
            KabeKyodo2 = "5.4"
        ElseIf KabeKyodo1 = "29" Then
            KabeKyodo2 = "3.1"
        ElseIf KabeKyodo1 = "30" Then
            KabeKyodo2 = "1.5"
        ElseIf KabeKyodo1 = "31" Then
            KabeKyodo2 = "5.0"
        ElseIf KabeKyodo1 = "32" Then
            KabeKyodo2 = "1.5"
        ElseIf KabeKyodo1 = "33" Then
            KabeKyodo2 = "5.9"
        ElseIf KabeKyodo1 = "34" Then
            KabeKyodo2 = "2.5"
        ElseIf KabeKyodo1 = "35" Then
            KabeKyodo2 = "1.5"
        ElseIf KabeKyodo1 = "36" Then
            KabeKyodo2 = "2.2"
        ElseIf KabeKyodo1 = "37" Then
            KabeKyodo2 = "1.7"
        ElseIf KabeKyodo1 = "38" Then
            KabeKyodo2 = "1.3"
        ElseIf KabeKyodo1 = "39" Then
            KabeKyodo2 = "1.1"
        ElseIf KabeKyodo1 = "40" Then
            KabeKyodo2 = "1.1"
        ElseIf KabeKyodo1 = "41" Then
            KabeKyodo2 = "2.6"
        ElseIf KabeKyodo1 = "42" Then
            KabeKyodo2 = "0.9"
        ElseIf KabeKyodo1 = "43" Then
            KabeKyodo2 = "0.9"
        ElseIf KabeKyodo1 = "44" Then
            KabeKyodo2 = "1.0"
        ElseIf KabeKyodo1 = "45" Then
            KabeKyodo2 = "1.3"
        ElseIf KabeKyodo1 = "58" Then
            KabeKyodo2 = "0"
        ElseIf KabeKyodo1 = "59" Then
            KabeKyodo2 = "0"
        ElseIf KabeKyodo1 = "60" Then '2021/02/20 新規追加
            KabeKyodo2 = "0"
        Else
            KabeKyodo2 = "0"
        End If
    End Sub
    Public Sub KabeSeiri11()
    End Sub
    Public Sub KabeSeiri12()
    End Sub
    ''' <summary>
    ''' For each kind-4 row from 1 to LineCount, writes an orientation class into column 12. Class 1
    ''' means equal Y values (horizontal), class 2 means equal X values (vertical), class 3 means
    ''' sloped with |dx| &gt;= |dy|, and class 4 means sloped with |dy| &gt; |dx|. The comparisons
    ''' are exact, with no tolerance. A zero-length wall gets class 1 because that test comes first.
    ''' Example: (0, 0)-(1820, 910) has dx 1820 &gt;= dy 910, so it gets class 3. Rows of other
    ''' kinds keep their column 12.
    ''' </summary>
    Public Sub KabeSeiri1()
        Dim i As Integer
        If LineCount = 0 Then
        Else
            For i = 1 To LineCount
                If CadData(i, 0) = 4 Then
                    If CadData(i, 2) = CadData(i, 4) Then     '2010/01/26　パラメータ移動
                        CadData(i, 12) = 1   '2010/02/26
                        '1　壁のY座標が同じ(横）　CadData(I,12)=1
                    ElseIf CadData(i, 1) = CadData(i, 3) Then     '2010/01/26　パラメータ移動
                        CadData(i, 12) = 2   '2010/02/26
                        '2　壁のＸ座標が同じ(縦）　CadData(I,12)=2
                    ElseIf Math.Abs(CadData(i, 1) - CadData(i, 3)) >= Math.Abs(CadData(i, 2) - CadData(i, 4)) Then
                        CadData(i, 12) = 3
                        '3　壁のＸ座標の差が大きい（横）　CadData(I,12)=3
                    Else
                        CadData(i, 12) = 4
                        '4　壁のＹ座標の差が大きい（縦）　CadData(I,12)=4
                    End If        '2010/02/26
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Looks for one pair of overlapping kind-4 walls and, if it finds one, warns the user once; it
    ''' never changes any data. The two rows must share the floor (column 8) and the class (column
    ''' 12), so column 12 has to be up to date from KabeSeiri1 first. Walls of different classes are
    ''' never compared. The scan runs i from the last row down to 2, and j from i - 1 down to 1, so
    ''' each pair is checked once. With 1000 rows that is about 500,000 pairs.
    ''' </summary>
    Public Sub KabeSeiri3()
        Dim i As Integer
        Dim j As Integer
        Dim KK1 As Object
        Dim KK2 As Object
        If LineCount < 2 Then
            Exit Sub
        End If
        For i = LineCount To 2 Step -1
            For j = i - 1 To 1 Step -1
                If CadData(i, 0) = 4 And CadData(j, 0) = 4 And CadData(i, 8) = CadData(j, 8) And CadData(i, 12) = CadData(j, 12) Then
                    ' Horizontal pair: the Y values must agree within SakuzuGosa. The tests below
                    ' treat columns 1 and 3 as the smaller and larger X of each wall. An endpoint
                    ' of i counts only if it lies strictly inside j by more than the tolerance, or
                    ' else one wall must lie entirely within the other's span. Example with
                    ' SakuzuGosa = 10 and j from 0 to 1820: an i from 910 to 2730 matches, because
                    ' 910 lies in [10, 1810]. An i from 1820 to 3640, which only touches j,
                    ' matches none of the tests.
                    If CadData(i, 12) = 1 And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                        If CadData(i, 1) >= (CadData(j, 1) + SakuzuGosa) And CadData(i, 1) <= (CadData(j, 3) - SakuzuGosa) Then
                            GoTo kashitukuri
                        ElseIf CadData(i, 3) >= (CadData(j, 1) + SakuzuGosa) And CadData(i, 3) <= (CadData(j, 3) - SakuzuGosa) Then
                            GoTo kashitukuri
                        ElseIf CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 3) + SakuzuGosa) And CadData(i, 3) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 3) <= (CadData(j, 3) + SakuzuGosa) Then
                            GoTo kashitukuri
                        ElseIf CadData(j, 1) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 1) <= (CadData(i, 3) + SakuzuGosa) And CadData(j, 3) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 3) <= (CadData(i, 3) + SakuzuGosa) Then
                            GoTo kashitukuri
                        Else
                        End If
                    ElseIf CadData(i, 12) = 2 And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) Then
                        If CadData(i, 2) >= (CadData(j, 2) + SakuzuGosa) And CadData(i, 2) <= (CadData(j, 4) - SakuzuGosa) Then
                            GoTo kashitukuri
                        ElseIf CadData(i, 4) >= (CadData(j, 2) + SakuzuGosa) And CadData(i, 4) <= (CadData(j, 4) - SakuzuGosa) Then
                            GoTo kashitukuri
                        ElseIf CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 4) + SakuzuGosa) And CadData(i, 4) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 4) <= (CadData(j, 4) + SakuzuGosa) Then
                            GoTo kashitukuri
                        ElseIf CadData(j, 2) >= (CadData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (CadData(i, 4) + SakuzuGosa) And CadData(j, 4) >= (CadData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (CadData(i, 4) + SakuzuGosa) Then
                            GoTo kashitukuri
                        Else
                        End If
                    ElseIf CadData(i, 12) = 3 Or CadData(i, 12) = 4 Then
                        KK1 = 0
                        KK2 = 0
                        If CadData(i, 1) < CadData(i, 3) Then
                            KK1 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                        ElseIf CadData(i, 1) > CadData(i, 3) Then
                            KK1 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                        End If
                        If CadData(j, 1) < CadData(j, 3) Then
                            KK2 = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))
                        ElseIf CadData(j, 1) > CadData(j, 3) Then
                            KK2 = (CadData(j, 2) - CadData(j, 4)) / (CadData(j, 1) - CadData(j, 3))
                        End If
                        ' Slopes must agree within 0.001. After that, a point of one wall must sit
                        ' on the other wall's line, with the Y value checked within SakuzuGosa.
                        ' Example: j from (0, 0) to (1000, 500) has slope 0.5, and i starting at
                        ' (500, 250) matches, because 500 lies in [10, 990] and (500 - 0) * 0.5 +
                        ' 0 = 250.
                        If KK1 >= KK2 - 0.001 And KK1 <= KK2 + 0.001 Then
                            If CadData(i, 1) >= (CadData(j, 1) + SakuzuGosa) And CadData(i, 1) <= (CadData(j, 3) - SakuzuGosa) Then
                                If CadData(i, 2) >= ((CadData(i, 1) - CadData(j, 1)) * KK2 + CadData(j, 2)) - SakuzuGosa And CadData(i, 2) <= ((CadData(i, 1) - CadData(j, 1)) * KK2 + CadData(j, 2)) + SakuzuGosa Then
                                    GoTo kashitukuri
                                End If
                            ElseIf CadData(i, 3) >= (CadData(j, 1) + SakuzuGosa) And CadData(i, 3) <= (CadData(j, 3) - SakuzuGosa) Then
                                If CadData(i, 4) >= ((CadData(i, 3) - CadData(j, 1)) * KK2 + CadData(j, 2)) - SakuzuGosa And CadData(i, 4) <= ((CadData(i, 3) - CadData(j, 1)) * KK2 + CadData(j, 2)) + SakuzuGosa Then
                                    GoTo kashitukuri
                                End If
                            ElseIf CadData(j, 1) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 1) <= (CadData(i, 3) + SakuzuGosa) And CadData(j, 3) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 3) <= (CadData(i, 3) + SakuzuGosa) Then
                                If CadData(j, 2) >= ((CadData(j, 1) - CadData(i, 1)) * KK1 + CadData(i, 2)) - SakuzuGosa And CadData(j, 2) <= ((CadData(j, 1) - CadData(i, 1)) * KK1 + CadData(i, 2)) + SakuzuGosa Then
                                    GoTo kashitukuri
                                End If
                            Else
                            End If
                        End If
                    Else
                    End If
                End If
            Next j
        Next i
        Exit Sub
' The first overlapping pair found triggers this warning. It points the user to the File menu's
' wall-overlap cleanup, and then the method exits without looking for further pairs.
kashitukuri:
        MessageBox.Show("耐力壁が重複しています。" & vbCr & vbCr & "「ファイル」「壁重複整理」で、重複している耐力壁を削除できます。", "注意", MessageBoxButtons.OK,
MessageBoxIcon.Warning)
        Exit Sub
    End Sub
    Public Sub JikumeiHenko()
    End Sub
    Public Sub SetugoKeisanAll()
    End Sub
    Public Sub SetugoKeisanAllahosei1()
    End Sub
    Public Sub SetugoKeisanAllahosei2()
    End Sub
    Public Sub SetugoKeisanAllahosei21()
    End Sub
    Public Sub WidthSantei()
    End Sub

#Region "VBStrings"
    ''' <summary>
    ''' Groups a byte-length helper for strings.
    ''' </summary>
    Class VBStrings
        ''' <summary>
        ''' Returns the number of bytes the text takes in Shift_JIS, so ASCII characters count as 1
        ''' and full-width Japanese characters as 2; for example "ABあ" gives 4. A Nothing argument
        ''' makes GetByteCount throw ArgumentNullException.
        ''' </summary>
        Public Shared Function LenB(ByVal stTarget As String) As Integer
            Return Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
        End Function
    End Class
#End Region '"VBStrings"

#Region "タブページ表示制御"

#Region "TabPageManager"
    ''' <summary>
    ''' Lets tab pages be hidden and shown without losing them, by keeping its own list of every
    ''' page with a visibility flag. Indexes always refer to each page's position at construction
    ''' time, not its current position in the control.
    ''' </summary>
    Class TabPageManager
        Private _tabPageInfos() As TabPageInfo = Nothing
        Private _tabControl As TabControl = Nothing

        ''' <summary>
        ''' Takes a snapshot of the control's pages at this moment, all marked visible. Pages added
        ''' to the control later are not tracked, and the next rebuild removes them. With no pages,
        ''' the array ends up empty.
        ''' </summary>
        Public Sub New(ByVal crl As TabControl)
            _tabControl = crl
            ReDim Me._tabPageInfos(_tabControl.TabPages.Count - 1)

            For index As Integer = 0 To _tabControl.TabPages.Count - 1
                _tabPageInfos(index) = New TabPageInfo(_tabControl.TabPages(index), True)
            Next index
        End Sub

        ''' <summary>
        ''' If the flag already equals v, nothing is done. Otherwise the flag is set, the control's
        ''' page list is cleared, and every visible page is added back in snapshot order, with
        ''' layout suspended during the rebuild. Example: with pages A, B and C, hiding index 1
        ''' leaves A and C; showing index 1 again puts B back between them. An index outside the
        ''' snapshot throws IndexOutOfRangeException.
        ''' </summary>
        Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)
            If _tabPageInfos(index).Visible = v Then Exit Sub

            _tabPageInfos(index).Visible = v

            _tabControl.SuspendLayout()
            _tabControl.TabPages.Clear()

            For i As Integer = 0 To _tabPageInfos.Length - 1
                If (_tabPageInfos(i).Visible = True) Then
                    _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
                End If
            Next i

            _tabControl.ResumeLayout()
        End Sub

        ''' <summary>
        ''' Pairs one tab page with its visibility flag. Keeping the page object here means a hidden
        ''' page is still available to be shown again.
        ''' </summary>
        Private Class TabPageInfo
            Public TabPage As TabPage
            Public Visible As Boolean
            Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
                TabPage = page
                Visible = v
            End Sub
        End Class
    End Class
#End Region '"TabPageManager"

#End Region '"タブページ表示制御"

End Module

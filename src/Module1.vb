' Declares the program's shared state as Public fields of a module, so any code in the project
' reads and writes them by bare name without creating an instance. There are no methods, so
' nothing here enforces an order of setup; each field holds its declaration initializer or its
' type default (0, False, Nothing) until some other code assigns it. Arrays declared with a bound
' are allocated when the module is first used. Visual Basic bounds are upper indices, so X(n) has
' n+1 slots. Fields declared without an As clause are Object, accept any value and are used
' late-bound.
Partial Module Module1

    ''' <summary>
    ''' These three Integers start at 0 until assigned, so a zero width, height or ratio is possible
    ''' before setup.
    ''' </summary>
    Public HyojiKakudairitu As Integer
    Public HyojiGamenW As Integer
    Public HyojiGamenH As Integer

    ''' <summary>
    ''' Upper bound 19 gives 20 slots, indices 0 to 19, each Nothing until filled; KOJIFOLDACount is
    ''' a separate Integer that this module does not keep in step with the array.
    ''' </summary>
    Public KOJIFOLDA(19) As String
    Public KOJIFOLDACount As Integer

    Public RirekiName As String = ""

    ''' <summary>
    ''' With no As clause the element type is Object, so this 40 by 18 grid (indices 0..39 and
    ''' 0..17) holds any value and starts as Nothing.
    ''' </summary>
    Public KabeYoso(39, 17) '壁位置情報
    Public KoFormSettei(11, 1) '湖耐情報
    ''' <summary>
    ''' Three Object slots, indices 0 to 2.
    ''' </summary>
    Public ZoGenChi(2) As Object 'Zi,Ka,F情報
    Public Mkakuhuku As Single
    Public HAYAIMONOGATI As Boolean

    Public KanriPCname As String
    Public Hostname As String
    ''' <summary>
    ''' Set once when the module is first used; as a Public field rather than a Const, any code can
    ''' reassign it.
    ''' </summary>
    Public TagWbc As String = "NDk1MDUxNDg1NzU2NTU1Mw==" '.Net Framework 4 Client Profile用フォルダ名 付与範囲データファイル用
    Public TagWbb As Integer
    Public KidoTime As String
    Public KIdoDate As String

    Public YomikomiFileName As String
    Public KabeIro As Integer
    Public KousyuKai
    Public ParmRead As Integer
    Public KanaKeisanCHK

    ''' <summary>
    ''' Declared without As, so its four elements (0 to 3) are Object and start as Nothing.
    ''' </summary>
    Public Time_PASSWORD(3)


    ''' <summary>
    ''' The only Boolean here initialized to True; every other Boolean field starts False.
    ''' </summary>
    Public Saisyo2Chk As Boolean = True
    Public SaisyoHyoji(3) As Boolean
    Public XWidth1(3)
    Public XWidth2(3)
    Public XWidth3(3)
    Public YWidth1(3)
    Public YWidth2(3)
    Public YWidth3(3)
    Public KabeKyodo1 As String = ""
    Public KabeKyodo2 As String = ""


    ''' <summary>
    ''' 501 Strings, indices 0 to 500, each Nothing rather than an empty string until assigned.
    ''' </summary>
    Public KankyoSettei(500) As String

    Public YukaBango(3) 'NL,KL1,KL2,KL3
    Public YukaGoseiBairitu(3)
    Public TairyokuSenUMU(2)
    Public HiutiUMU(2)
    Public YukaGoseiUMU(2)
    Public YukaKukakuUMU(2)


    Public SutiNyurokuData(30)
    Public SutiNyurokuZahyo(3, 1)
    Public ZokuseiData(16)
    Public GaisyuChk(3) As Boolean
    Public FozonHenkoChk As Boolean
    Public FozonHenkoChk2 As Boolean
    Public KihonFolder As String
    Public NanameMojiHyojiChk As Boolean
    Public YkabeMojiHyojiChk As Boolean
    Public KaitenChk As Boolean
    Public HooiKaiten
    Public SutiNyurokuDataCount As Integer
    Public KabeSiyoHyoji
    Public ZokuHenkoChk As Boolean
    Public DFGaisyuChk As Boolean
    Public HenkanSeido

    Public SiyoYomikomiChk As Boolean
    Public TaiShindan
    Public JisinTiikiKeisu
    Public WSetugoNo
    Public TaihiDRIVE As String = ""
    Public TasetuTiku
    Public SekisetuHukasa
    Public SaisinSekisetu
    Public WYukaSiyo
    Public WYukaSiyoHukinuke As Boolean
    Public Tiku10NenChk
    Public KonKozoWarimasi
    Public TarekabeAtu
    Public TareKosiBetu
    Public MenZai
    Public Kaiko
    Public YomiChk
    Public SaisyoYomiChk As Boolean
    Public KabeRyoSanteiCHK As Boolean
    Public YukaMensekiSanteiCHK As Boolean
    Public GaiyoSetteiCHK As Boolean

    Public KabeColor
    Public KabeColorNO(60)
    Public KabeBairitu

    ''' <summary>
    ''' 101 rows by 3 columns of Single (indices 0..100 and 0..2), all 0 at start; SankakuDataCount
    ''' is a separate field that also starts at 0.
    ''' </summary>
    Public SankakuData(100, 2) As Single
    Public SankakuDataWX As Single
    Public SankakuDataWY As Single
    Public SankakuDataCount As Integer
    Public DfGRIDReg
    Public DfGRID
    Public GRID
    Public GRIDONCHK As Boolean

    Public SujikaiZusi(10)
    Public SeisinZusi(10)


    ''' <summary>
    ''' 1001 rows by 39 columns gives 39,039 Object elements, allocated on first use of the module
    ''' and each Nothing until set.
    ''' </summary>
    Public CadData(1000, 38)
    Public HashiraCount As Integer
    Public Kabe1Count As Integer
    Public Kabe2Count As Integer
    Public Kabe3Count As Integer
    Public OukaZaiCount As Integer
    Public SujikaiCount As Integer
    Public YukaCount As Integer
    Public Yuka2Count As Integer
    Public HojosenCount As Integer
    Public MensekiCount As Integer
    Public KobetuMensekiCount As Integer
    Public KabetyoCount As Integer
    Public SeisinCount As Integer
    '(X1,Y1,X2,Y2,X3,Y3,属性,選択,Z座標,Z高さ,備考）

    Public KyokaiData(4, 4)


    ''' <summary>
    ''' Each of these grids is 501 by 20 Object elements, that is 10,020 cells.
    ''' </summary>
    Public HashiraData(500, 19)
    Public Kabe1Data(500, 19)
    Public Kabe2Data(500, 19)
    Public Kabe3Data(500, 19)
    ''' <summary>
    ''' Larger than its neighbours at 801 by 20, or 16,020 cells.
    ''' </summary>
    Public OukaZaiData(800, 19)
    Public SujikaiData(500, 19)
    Public YukaData(500, 19)
    Public Yuka2Data(500, 19)
    ''' <summary>
    ''' The Hojosen, Menseki and Kabetyo grids are narrower at 201 by 10, and SeisinData is 101 by
    ''' 20.
    ''' </summary>
    Public HojosenData(200, 9)
    Public HojosenYuseiChk As Boolean
    Public SeisinData(100, 19)
    Public MensekiData(200, 9)
    Public KabetyoData(200, 9)
    ''' <summary>
    ''' 101 Single values, all 0 at start; TaniJuryo below is a 3 by 5 Single grid.
    ''' </summary>
    Public ChitairyokuKankyo(100) As Single
    Public KijuntenData(2)
    Public TaniJuryo(2, 4) As Single


    Public GRIDColorUpCHK As Boolean
    Public GridColor
    Public GridBunkatu As Integer
    Public Gosa As Integer
    Public IdoKakuninCHK As Boolean
    Public HyojiZahyo
    Public WorkLineCount As Integer
    Public LineCount As Integer
    Public KabeCount As Integer
    Public YukaGoseiCount As Integer
    Public SentakuYukaGoseiCount As Integer
    Public YukaKukakuCount As Integer
    Public SentakuYukaKukakuCount As Integer
    Public YukaKukakuHoko As Integer
    Public Kaku4Count As Integer
    Public SentakuKaku4Count As Integer
    Public Kaku3Count As Integer
    Public SentakuKaku3Count As Integer

    ''' <summary>
    ''' One Public statement with several names and no As makes each name a separate Object field
    ''' that starts as Nothing.
    ''' </summary>
    Public wxx1, wxx2, wxx3, wyy1, wyy2, wyy3
    Public WWorkLine As Integer
    Public WWorkLineK As Integer
    Public WWorkLineK2 As Integer
    Public WWxx1, WWxx2, WWxx3, WWyy1, WWyy2, WWyy3

    Public Situmei As String
    Public Situmei1 As String
    Public Situmei2 As String
    Public SitumeiHyoji
    Public SitumeiHyoji1

    Public YukaZokuSei
    Public NanameKabeUMU As Boolean
    Public YukaJuhukuUMU As Boolean
    Public JuhukuUMUChk As Boolean
    Public Zoom As Integer
    Public ZoomBaiRitu
    Public HyojunBairitu
    Public BaiRitu
    Public ScaleHyoji
    Public GenTenSousaCHK As Boolean
    Public GenTenSousaX
    Public GenTenSousaY
    Public bDown As Boolean
    Public GenTenIDO_AllCHK As Boolean
    Public JikuHyoji As Integer
    Public ZokuseiHensyuFormChk As Boolean
    Public ZokuseiHensyu1FormChk As Boolean
    Public FromZokuseiHensyu1 As Integer

    Public Sankaku
    Public bbChk
    Public GentenIDOX
    Public GentenIDOY
    Public GentenIDOChk As Boolean
    Public LLL As Integer
    Public MMM As Integer
    Public L1
    Public L2
    Public L3
    Public L4
    Public LCount

    ''' <summary>
    ''' These explicit initializers equal the type defaults, so removing them would not change the
    ''' starting values.
    ''' </summary>
    Public GentenX As Double = 0
    Public GentenY As Double = 0
    Public scaleFactor As Double = 0
    Public drawFlag As Boolean = False
    ''' <summary>
    ''' 101 Point structures, indices 0 to 100, each starting at (0, 0) because Point is a value
    ''' type.
    ''' </summary>
    Public ptSakuzu(100) As Point

    ''' <summary>
    ''' The comment lists 1 to 5, but as an Integer with no initializer it starts at 0, which is
    ''' none of the listed values.
    ''' </summary>
    Public Kijunten As Integer '基準点 1=図心 2=柱の図心 3=工期別図心1 4=工期別図心2 5=工期別図心3
    Public PointStyle As Integer
    Public WorkStyle As Integer
    Public WorkSentakuSyile As Integer
    Public SankakuChk As Integer
    ''' <summary>
    ''' As structures, ptStart and ptEnd begin at (0, 0) and are copied by value on assignment.
    ''' </summary>
    Public ptStart As Point
    Public ptEnd As Point
    Public SentakuZumiChk As Boolean
    Public JusokuChk As Boolean
    Public PTypeChk As Integer
    Public wallstatFormChk As Boolean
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

    Public FromLoadChk As Boolean
    Public ShiftDownChk As Boolean

    ''' <summary>
    ''' These six strings are fixed at declaration; as Public fields rather than Const, any code in
    ''' the project can read and reassign them.
    ''' </summary>
    Public RG1REED As String = "S1Rjb252Vw=="
    Public RG2REED As String = "VXNlcg=="
    Public RG3REED As String = "UGFzc3dvcmQx"
    Public abcTvPw As String = "ODQ3NTcwODc0NQ=="
    Public abdTvPw As String = "ODI4MDM1"
    Public abeTvPw As String = "U29mdHdhcmVcVG1vVXNlclxLVGNvbnZXXFByb2plY3Q="
    ''' <summary>
    ''' A 4 by 2 Object grid, indices 0..3 and 0..1.
    ''' </summary>
    Public JusokuKabeHantei(3, 1)

    Public HiutiChk
    Public HiutiNO
    Public HiutiSyurui
    ''' <summary>
    ''' 21 Object elements in each of these two arrays, indices 0 to 20.
    ''' </summary>
    Public HiutiSiyoBango(20)
    Public YukaSiyoBango(20)
    Public HiutiBangoIN
    Public HiutiBangoOUT
    Public HiutiMenseki
    Public HiutiYukaBairitu
    Public YukaNagasa
    Public Oset
    ''' <summary>
    ''' Upper bound 1 gives two elements, 0 and 1.
    ''' </summary>
    Public OsetHiuti(1)
    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Public CopyMoveChk As Integer 'コピー用
    Public KekkaFormChk
    Public KabeNyoryokuNO
    Public JidoHozonChk As Boolean
    Public JidoHozonTime
    Public HozonTime
    Public Kaisu As Integer
    ''' <summary>
    ''' String fields without an initializer start as Nothing, unlike TaihiDRIVE and RirekiName,
    ''' which start as empty strings.
    ''' </summary>
    Public DATADRIVE As String
    Public KabeDRIVE As String
    Public TaishinDRIVE As String
    Public WallStatDRIVE As String
    Public FileName As String
    Public BukenName As String
    Public YomiFileName As String
    Public FileName2 As String
    Public PASSWORD1 As String
    Public PASSWORD3 As String
    Public VERSION As String
    Public VERSIONSUB As String
    Public Siyoban As String
    Public HozonCHK As Boolean
    '再起動チェック用
    Public SaisyoChk As Boolean
    Public Saisyo1Chk As Boolean
    Public SaisyoScaleChk As Boolean
    Public TansenSakujoChk As Boolean
    Public EriaSerchChk As Boolean
    Public DrawstyleChk As Boolean
    Public KankyoChk As Boolean
    Public IdoHukusyaChk As Boolean
    Public HeikoHukusyaChk As Boolean

    Public Kaidate
    Public YaneSyurui
    ''' <summary>
    ''' Two 101-element Object arrays side by side; TakakuCount is a separate Integer starting at 0.
    ''' </summary>
    Public TakakuX(100)
    Public TakakuY(100)
    Public TakakuCount As Integer
    Public FileChk

    Public SumiKakuChk As Boolean
    Public XTori
    Public YTori
    Public NTori
    Public HariXWidth2
    Public HariYWidth2
    Public SanteiKai As Integer
    Public KabeBaiHyoji As Integer
    Public KaiHyoji As Integer
    ''' <summary>
    ''' Each of these five arrays has four Object elements, indices 0 to 3.
    ''' </summary>
    Public SumYukaMenseki(3)
    Public MaxWidthX1(3)
    Public MaxWidthX2(3)
    Public MaxWidthY1(3)
    Public MaxWidthY2(3)
    Public FocusCHK As Boolean
    Public ZokuseiHensyuChk As Boolean
    Public DfRekkaKeisu
    Public SindanNaiyoChk
    Public HasiraHabaChk
    Public HasiraHaba
    ''' <summary>
    ''' Like the other Boolean flags without an initializer, this one starts False.
    ''' </summary>
    Public SiyobanChk As Boolean
End Module

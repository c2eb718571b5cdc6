' Holds the setup, teardown and form-level state of the maincad window. The constructor builds the
' controls, Dispose releases the component container before handing off to the base form, and the
' remaining fields are class-wide strings, flags, counters and fixed-size arrays that any member
' of the class can read or change.
Imports System.ComponentModel

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers below run before this body, so arrays, the Process object and TempPath
    ''' already exist when InitializeComponent executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees MyBase.Dispose still runs if releasing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components is Nothing if nothing was ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。

    Dim Setugobuselect As String = ""
    Dim StatusLabelSet1 As String = ""
    Dim StatusLabelSet2 As String = ""
    Dim StatusLabelSet3 As String = ""
    Dim HensyuName As String = ""

    Dim WorkSeko(30) As Object
    ''' <summary>
    ''' VB bounds are inclusive, so this table holds 2001 rows by 39 columns, indices 0 to 2000 and
    ''' 0 to 38.
    ''' </summary>
    Dim WorkData(2000, 38) As Object

    Dim JusokuUXcount(3) As Integer
    Dim JusokuDXcount(3) As Integer
    Dim JusokuLYcount(3) As Integer
    Dim JusokuRYcount(3) As Integer

    Dim TatemonoHanteiHouhouX(9) As Object
    Dim TatemonoHanteiHouhouY(9) As Object

    Dim YukaZahyo(3, 1) As Object
    Dim KotenData(4000, 1) As Object

    Dim ZenLineData(5000, 4) As Object
    Dim ItijiData(1000, 38) As Object

    Dim WWWork(6) As Object

    Dim SankakuX(4) As Object
    Dim SankakuY(4) As Object

    Dim w As Integer = 0
    Dim h As Integer = 0
    Dim wSub As Integer = 0
    Dim hSub As Integer = 0

    Dim GamenHyojiChk As Boolean = True
    Dim JusokuKotenX(1) As Double
    Dim JusokuKotenY(1) As Double
    Dim aaaX(30) As Object
    Dim aaaY(30) As Object

    Dim ptTakaku(20) As Point
    Dim ptAAA(100) As Point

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
    ''' WithEvents lets event handlers with Handles clauses bind to this Process instance, which
    ''' exists from form construction.
    ''' </summary>
    Dim WithEvents objProcess As New Process()

    Dim TempPath As String = IO.Path.GetTempPath()

    Dim GenHasiraKabeHyoji As Boolean = True
    Dim GenHasiraKabeNo As Integer = 1

    ''' <summary>
    ''' Point.Empty is (0, 0).
    ''' </summary>
    Dim mouseDownPoint As Point = Point.Empty

    Dim ZahyoChi(4) As Single
    Dim ModoriChi(4) As Single
    Dim HenkanTyusiChk As Boolean = False
    Dim YuKaikoKabeChk As Boolean = False

    Private m_bFlag As Boolean = False

    Dim ZZ(2) As String

    Dim YusenkenChk As Boolean = False
    Dim ParaChk As Boolean = False
    Dim KakudaiKaisu As Integer = 0

End Class

' Saves the whole current building model to one binary data file. savefileALL packs the form's
' input fields, radio selections, check boxes and the shared model tables and counters into four
' Object buffers at fixed indices. It then works out the target path from FileChk, and from
' DATADRIVE and FileName when FileChk is 3. The four buffers are written in order with FilePut,
' either straight to the target or first to a scratch file in the user's Templates folder that is
' then copied over the target. Any reader of this file must use the same indices, buffer sizes and
' buffer order.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System
Imports System.IO
Imports System.Environment
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
#Region "データファイルの書き込み"
    ''' <summary>
    ''' Builds the four buffers, then resolves strFpath and writes the file. When FileChk is 2 it
    ''' also updates the shared DATADRIVE and FileName, so a later call with FileChk 3 writes to the
    ''' same place. The index map below is the file format, so moving a field to another slot
    ''' changes where every reader finds it.
    ''' </summary>
    Private Sub savefileALL()
        '
        Dim strFpath2, strFpath As String
        Dim i, j As Integer
        ' Each buffer has slots 0 to 36000, which is 36001 Object slots. Object lets strings,
        ' Integers and Booleans share one array. Slots that no statement fills stay Nothing and
        ' are still written.
        Dim BufData1(36000) As Object
        Dim BufData2(36000) As Object
        Dim BufData3(36000) As Object
        Dim BufData4(36000) As Object
        ' The wait cursor is only reset by the last statement of this method.
        Cursor.Current = Cursors.WaitCursor
#Region "骨組データ格納"
        ' Identification slots 0, 1, 5 and 6, plus ParmRead at 10. Slots 2 to 4 and 7 to 9 are
        ' left empty.
        BufData1(0) = "倒壊解析ConvW"
        BufData1(1) = VERSION
        BufData1(5) = "elnenor"
        BufData1(6) = "Copyright(C) Fendetec_Lorritec"
        BufData1(10) = ParmRead
        ' Text boxes and combos are stored as their raw Text, with no parsing. An empty box saves
        ' an empty string and a non-numeric entry is kept as typed.
        BufData1(20) = Text建物名称.Text        '建物名称
        BufData1(21) = Text所在地.Text          '所在地        
        BufData1(30) = YaneSyurui          '屋根種類
        BufData1(31) = Kaidate          '階建
        BufData1(32) = Text柱間寸法.Text          '柱間寸法

        ' Per-floor values sit in blocks of ten, with the floor number added to the block's base.
        ' For example, floor heights are at 40 to 42 and floor areas at 50 to 52.
        BufData1(40) = Text１階高.Text          '１階高
        BufData1(41) = Text２階高.Text          '２階高
        BufData1(42) = Text３階高.Text          '３階高

        BufData1(50) = Text１階床面積.Text        '1階床面積
        BufData1(51) = Text２階床面積.Text        '2階床面積
        BufData1(52) = Text３階床面積.Text        '3階床面積

        BufData1(60) = Text１階建物重量.Text        '1階建物重量
        BufData1(61) = Text２階建物重量.Text        '2階建物重量
        BufData1(62) = Text３階建物重量.Text        '3階建物重量
        BufData1(63) = TextＲ階建物重量.Text        'R階建物重量

        BufData1(70) = Text単位屋根.Text        '単位屋根重量
        BufData1(71) = Text単位外壁.Text        '単位外壁重量
        BufData1(72) = Text単位内壁.Text        '単位内壁重量
        BufData1(73) = Text単位床.Text        '単位床重量
        BufData1(74) = Text単位積載.Text        '単位積載荷重

        ' Combo boxes store the displayed text, not SelectedIndex. Slots 84, 89, 93, 94, 98, 99,
        ' 103, 104 and 107 to 109 are not used.
        BufData1(80) = Combo柱部材寸法.Text    '柱部材寸法
        BufData1(81) = Combo柱パラＩＤ.Text       '柱パラＩＤ
        BufData1(82) = Combo柱両端接合パラＩＤ.Text       '柱両端接合パラＩＤ
        BufData1(83) = Combo通し柱部材寸法.Text       '通し柱部材寸法
        BufData1(85) = Combo土台部材寸法.Text       '土台部材寸法
        BufData1(86) = Combo２階梁材寸法.Text       '２階梁材寸法
        BufData1(87) = Combo横架材パラＩＤ.Text       '横架材パラＩＤ
        BufData1(88) = Combo横架材両端接合パラＩＤ.Text       '横架材両端接合パラＩＤ
        BufData1(90) = ComboＲ階梁材寸法.Text       'Ｒ階梁材寸法
        BufData1(91) = Combo３階梁材寸法.Text       '３階梁材寸法
        BufData1(92) = Combo土台横架材パラＩＤ.Text       '土台横架材パラＩＤ
        BufData1(95) = Combo窓上下端材寸法.Text   '窓上下端材部材寸法
        BufData1(96) = Combo窓上下端材パラＩＤ.Text       '窓上下端材パラＩＤ
        BufData1(97) = Combo窓上下端材両端接合パラＩＤ.Text       '窓上下端材両端接合パラＩＤ
        BufData1(100) = Combo壁パラＩＤ.Text       '壁パラＩＤ
        BufData1(101) = Combo準壁パラＩＤ.Text       '準壁パラＩＤ
        BufData1(102) = Combo有開口壁パラＩＤ.Text       '有開口壁パラＩＤ
        BufData1(105) = Combo筋かいパラＩＤ.Text       '筋かいパラＩＤ
        BufData1(106) = Combo制震壁パラＩＤ.Text       '制震壁パラＩＤ
        BufData1(110) = Combo床パラＩＤ.Text       '床パラＩＤ
        BufData1(120) = Text準壁天井高.Text       '準壁天井高
        BufData1(121) = Text掃出建具.Text       '掃出建具
        BufData1(122) = Text掃出窓下.Text       '掃出窓下
        BufData1(123) = Text窓大建具.Text       '窓大建具
        BufData1(124) = Text窓大窓下.Text       '窓大窓下
        BufData1(125) = Text窓中建具.Text       '窓中建具
        BufData1(126) = Text窓中窓下.Text       '窓中窓下
        BufData1(127) = Text窓小建具.Text       '窓小建具
        BufData1(128) = Text窓小窓下.Text       '窓小窓下

        '屋根仕上１
        If Radio屋根仕上11.Checked = True Then
            ' Each radio group is saved as a code for its first checked button, counting from 1 in
            ' the order tested. If no button in a group is checked, its slot stays Nothing.
            BufData1(200) = 1
        ElseIf Radio屋根仕上12.Checked = True Then
            BufData1(200) = 2
        ElseIf Radio屋根仕上13.Checked = True Then
            BufData1(200) = 3
        ElseIf Radio屋根仕上14.Checked = True Then
            BufData1(200) = 4
        End If

        '屋根仕上２
        If Radio屋根仕上21.Checked = True Then
            BufData1(201) = 1
        ElseIf Radio屋根仕上22.Checked = True Then
            BufData1(201) = 2
        ElseIf Radio屋根仕上23.Checked = True Then
            BufData1(201) = 3
        ElseIf Radio屋根仕上24.Checked = True Then
            BufData1(201) = 4
        End If

        '屋根勾配１
        If Radio屋根勾配11.Checked = True Then
            BufData1(202) = 1
        ElseIf Radio屋根勾配12.Checked = True Then
            BufData1(202) = 2
        ElseIf Radio屋根勾配13.Checked = True Then
            BufData1(202) = 3
        ElseIf Radio屋根勾配14.Checked = True Then
            BufData1(202) = 4
        End If

        '屋根勾配２
        If Radio屋根勾配21.Checked = True Then
            BufData1(203) = 1
        ElseIf Radio屋根勾配22.Checked = True Then
            BufData1(203) = 2
        ElseIf Radio屋根勾配23.Checked = True Then
            BufData1(203) = 3
        ElseIf Radio屋根勾配24.Checked = True Then
            BufData1(203) = 4
        End If

        '軒の出１
        If Radio軒の出10.Checked = True Then
            ' The eave groups number their buttons from 0, so button 10 saves 1 and button 14
            ' saves 5. For example, Radio軒の出12 checked gives 3 in slot 204.
            BufData1(204) = 1
        ElseIf Radio軒の出11.Checked = True Then
            BufData1(204) = 2
        ElseIf Radio軒の出12.Checked = True Then
            BufData1(204) = 3
        ElseIf Radio軒の出13.Checked = True Then
            BufData1(204) = 4
        ElseIf Radio軒の出14.Checked = True Then
            BufData1(204) = 5
        End If

        '軒の出２
        If Radio軒の出20.Checked = True Then
            BufData1(205) = 1
        ElseIf Radio軒の出21.Checked = True Then
            BufData1(205) = 2
        ElseIf Radio軒の出22.Checked = True Then
            BufData1(205) = 3
        ElseIf Radio軒の出23.Checked = True Then
            BufData1(205) = 4
        ElseIf Radio軒の出24.Checked = True Then
            BufData1(205) = 5
        End If

        '外壁仕上１
        If Radio外壁仕上11.Checked = True Then
            ' Wall finish groups have three choices, and the interior wall and floor groups below
            ' have two.
            BufData1(206) = 1
        ElseIf Radio外壁仕上12.Checked = True Then
            BufData1(206) = 2
        ElseIf Radio外壁仕上13.Checked = True Then
            BufData1(206) = 3
        End If

        '外壁仕上２
        If Radio外壁仕上21.Checked = True Then
            BufData1(207) = 1
        ElseIf Radio外壁仕上22.Checked = True Then
            BufData1(207) = 2
        ElseIf Radio外壁仕上23.Checked = True Then
            BufData1(207) = 3
        End If

        '内壁仕上１
        If Radio内壁仕上11.Checked = True Then
            BufData1(208) = 1
        ElseIf Radio内壁仕上12.Checked = True Then
            BufData1(208) = 2
        End If

        '内壁仕上２
        If Radio内壁仕上21.Checked = True Then
            BufData1(209) = 1
        ElseIf Radio内壁仕上22.Checked = True Then
            BufData1(209) = 2
        End If

        '床仕上１
        If Radio床仕上11.Checked = True Then
            BufData1(210) = 1
        ElseIf Radio床仕上12.Checked = True Then
            BufData1(210) = 2
        End If

        '床仕上２
        If Radio床仕上21.Checked = True Then
            BufData1(211) = 1
        ElseIf Radio床仕上22.Checked = True Then
            BufData1(211) = 2
        End If

        '屋根仕上３
        If Radio屋根仕上31.Checked = True Then
            ' Floors 1 and 2 use adjacent slot pairs (200/201, 202/203 and so on). Floor 3's
            ' selections follow as one run from 212 to 217.
            BufData1(212) = 1
        ElseIf Radio屋根仕上32.Checked = True Then
            BufData1(212) = 2
        ElseIf Radio屋根仕上33.Checked = True Then
            BufData1(212) = 3
        ElseIf Radio屋根仕上34.Checked = True Then
            BufData1(212) = 4
        End If

        '屋根勾配３
        If Radio屋根勾配31.Checked = True Then
            BufData1(213) = 1
        ElseIf Radio屋根勾配32.Checked = True Then
            BufData1(213) = 2
        ElseIf Radio屋根勾配33.Checked = True Then
            BufData1(213) = 3
        ElseIf Radio屋根勾配34.Checked = True Then
            BufData1(213) = 4
        End If

        '軒の出３
        If Radio軒の出30.Checked = True Then
            BufData1(214) = 1
        ElseIf Radio軒の出31.Checked = True Then
            BufData1(214) = 2
        ElseIf Radio軒の出32.Checked = True Then
            BufData1(214) = 3
        ElseIf Radio軒の出33.Checked = True Then
            BufData1(214) = 4
        ElseIf Radio軒の出34.Checked = True Then
            BufData1(214) = 5
        End If

        '外壁仕上３
        If Radio外壁仕上31.Checked = True Then
            BufData1(215) = 1
        ElseIf Radio外壁仕上32.Checked = True Then
            BufData1(215) = 2
        ElseIf Radio外壁仕上33.Checked = True Then
            BufData1(215) = 3
        End If

        '内壁仕上３
        If Radio内壁仕上31.Checked = True Then
            BufData1(216) = 1
        ElseIf Radio内壁仕上32.Checked = True Then
            BufData1(216) = 2
        End If

        '床仕上３
        If Radio床仕上31.Checked = True Then
            BufData1(217) = 1
        ElseIf Radio床仕上32.Checked = True Then
            BufData1(217) = 2
        End If

        ' Floor 1 weight data fills 220 to 262, in the order roof, attic, outer wall, inner wall,
        ' floor, balcony, then opening areas.
        BufData1(220) = Text屋根仕上重量11.Text        '屋根仕上重量１１
        BufData1(221) = Text屋根仕上重量12.Text        '屋根仕上重量１２
        BufData1(222) = Text屋根仕上重量13.Text        '屋根仕上重量１３
        BufData1(223) = Text屋根勾配係数1.Text        '屋根勾配係数１
        BufData1(224) = Text軒の出係数1.Text        '軒の出係数１
        BufData1(225) = Text屋根単位重量1.Text        '屋根単位重量１
        BufData1(226) = Text屋根面積1.Text        '屋根面積１
        BufData1(227) = Text屋根重量1.Text        '屋根重量１
        BufData1(228) = Text屋根採用重量1.Text        '屋根採用重量１
        BufData1(229) = Text小屋裏荷重1.Text        '小屋裏荷重１
        BufData1(230) = Text小屋裏積載1.Text        '小屋裏積載１
        BufData1(231) = Text小屋裏面積1.Text        '小屋裏面積１
        BufData1(232) = Text小屋裏重量1.Text        '小屋裏重量１

        BufData1(233) = Text外壁仕上重量11.Text        '外壁仕上重量１１
        BufData1(234) = Text外壁仕上重量12.Text        '外壁仕上重量１２
        BufData1(235) = Text外壁仕上重量13.Text        '外壁仕上重量１３
        BufData1(236) = Text外壁長1.Text        '外壁長１
        BufData1(237) = Text外壁開口率1.Text        '外壁開口率１
        BufData1(238) = Text外壁面積1.Text        '外壁面積１
        BufData1(239) = Text外壁重量1.Text        '外壁重量１
        BufData1(240) = Text外壁採用重量1.Text        '外壁採用重量１

        BufData1(241) = Text内壁仕上重量11.Text        '内壁仕上重量１１
        BufData1(242) = Text内壁仕上重量12.Text        '内壁仕上重量１２
        BufData1(243) = Text内壁仕上重量13.Text        '内壁仕上重量１３
        BufData1(244) = Text内壁長1.Text        '内壁長１
        BufData1(245) = Text内壁開口率1.Text        '内壁開口率１
        BufData1(246) = Text内壁面積1.Text        '内壁面積１
        BufData1(247) = Text内壁重量1.Text        '内壁重量１
        BufData1(248) = Text内壁採用重量1.Text        '内壁採用重量１

        BufData1(249) = Text床仕上重量11.Text        '床仕上重量１１
        BufData1(250) = Text床仕上重量12.Text        '床仕上重量１２
        BufData1(251) = Text床仕上重量13.Text        '床仕上重量１３
        BufData1(252) = Text床面積1.Text        '床面積１
        BufData1(253) = Text床積載荷重1.Text        '床積載荷重１
        BufData1(254) = Text床重量1.Text        '床重量１
        BufData1(255) = Text床採用重量1.Text        '床採用重量１

        BufData1(256) = Textバル荷重1.Text        'バルコニー荷重１
        BufData1(257) = Textバル積載1.Text        'バルコニー積載１
        BufData1(258) = Textバル面積1.Text        'バルコニー面積１
        BufData1(259) = Textバル重量1.Text        'バルコニー重量１
        BufData1(260) = Textバル採用重量1.Text        'バルコニー採用重量１

        BufData1(261) = Text外壁開口面積1.Text        '外壁開口面積１
        BufData1(262) = Text内壁開口面積1.Text        '内壁開口面積１


        ' Floor 2 repeats floor 1's order shifted by 50. For example, Text屋根面積1 is at 226 and
        ' Text屋根面積2 at 276, and the outer-wall opening area moves from 261 to 311.
        BufData1(270) = Text屋根仕上重量21.Text        '屋根仕上重量21
        BufData1(271) = Text屋根仕上重量22.Text        '屋根仕上重量22
        BufData1(272) = Text屋根仕上重量23.Text        '屋根仕上重量23
        BufData1(273) = Text屋根勾配係数2.Text        '屋根勾配係数2
        BufData1(274) = Text軒の出係数2.Text        '軒の出係数2
        BufData1(275) = Text屋根単位重量2.Text        '屋根単位重量2
        BufData1(276) = Text屋根面積2.Text        '屋根面積2
        BufData1(277) = Text屋根重量2.Text        '屋根重量2
        BufData1(278) = Text屋根採用重量2.Text        '屋根採用重量2
        BufData1(279) = Text小屋裏荷重2.Text        '小屋裏荷重2
        BufData1(280) = Text小屋裏積載2.Text        '小屋裏積載2
        BufData1(281) = Text小屋裏面積2.Text        '小屋裏面積2
        BufData1(282) = Text小屋裏重量2.Text        '小屋裏重量2

        BufData1(283) = Text外壁仕上重量21.Text        '外壁仕上重量21
        BufData1(284) = Text外壁仕上重量22.Text        '外壁仕上重量22
        BufData1(285) = Text外壁仕上重量23.Text        '外壁仕上重量23
        BufData1(286) = Text外壁長2.Text        '外壁長2
        BufData1(287) = Text外壁開口率2.Text        '外壁開口率2
        BufData1(288) = Text外壁面積2.Text        '外壁面積2
        BufData1(289) = Text外壁重量2.Text        '外壁重量2
        BufData1(290) = Text外壁採用重量2.Text        '外壁採用重量2

        BufData1(291) = Text内壁仕上重量21.Text        '内壁仕上重量21
        BufData1(292) = Text内壁仕上重量22.Text        '内壁仕上重量22
        BufData1(293) = Text内壁仕上重量23.Text        '内壁仕上重量23
        BufData1(294) = Text内壁長2.Text        '内壁長2
        BufData1(295) = Text内壁開口率2.Text        '内壁開口率2
        BufData1(296) = Text内壁面積2.Text        '内壁面積2
        BufData1(297) = Text内壁重量2.Text        '内壁重量2
        BufData1(298) = Text内壁採用重量2.Text        '内壁採用重量2

        BufData1(299) = Text床仕上重量21.Text        '床仕上重量21
        BufData1(300) = Text床仕上重量22.Text        '床仕上重量22
        BufData1(301) = Text床仕上重量23.Text        '床仕上重量23
        BufData1(302) = Text床面積2.Text        '床面積2
        BufData1(303) = Text床積載荷重2.Text        '床積載荷重2
        BufData1(304) = Text床重量2.Text        '床重量2
        BufData1(305) = Text床採用重量2.Text        '床採用重量2

        BufData1(306) = Textバル荷重2.Text        'バルコニー荷重2
        BufData1(307) = Textバル積載2.Text        'バルコニー積載2
        BufData1(308) = Textバル面積2.Text        'バルコニー面積2
        BufData1(309) = Textバル重量2.Text        'バルコニー重量2
        BufData1(310) = Textバル採用重量2.Text        'バルコニー採用重量2

        BufData1(311) = Text外壁開口面積2.Text        '外壁開口面積2
        BufData1(312) = Text内壁開口面積2.Text        '内壁開口面積2

        ' Floor 3 starts 100 after floor 1 but has no balcony fields. After the floor weights at
        ' 355, its opening areas are at 356 and 357 instead of 361 and 362.
        BufData1(320) = Text屋根仕上重量31.Text        '屋根仕上重量31
        BufData1(321) = Text屋根仕上重量32.Text        '屋根仕上重量32
        BufData1(322) = Text屋根仕上重量33.Text        '屋根仕上重量33
        BufData1(323) = Text屋根勾配係数3.Text        '屋根勾配係数3
        BufData1(324) = Text軒の出係数3.Text        '軒の出係数3
        BufData1(325) = Text屋根単位重量3.Text        '屋根単位重量3
        BufData1(326) = Text屋根面積3.Text        '屋根面積3
        BufData1(327) = Text屋根重量3.Text        '屋根重量3
        BufData1(328) = Text屋根採用重量3.Text        '屋根採用重量3
        BufData1(329) = Text小屋裏荷重3.Text        '小屋裏荷重3
        BufData1(330) = Text小屋裏積載3.Text        '小屋裏積載3
        BufData1(331) = Text小屋裏面積3.Text        '小屋裏面積3
        BufData1(332) = Text小屋裏重量3.Text        '小屋裏重量3

        BufData1(333) = Text外壁仕上重量31.Text        '外壁仕上重量31
        BufData1(334) = Text外壁仕上重量32.Text        '外壁仕上重量32
        BufData1(335) = Text外壁仕上重量33.Text        '外壁仕上重量33
        BufData1(336) = Text外壁長3.Text        '外壁長3
        BufData1(337) = Text外壁開口率3.Text        '外壁開口率3
        BufData1(338) = Text外壁面積3.Text        '外壁面積3
        BufData1(339) = Text外壁重量3.Text        '外壁重量3
        BufData1(340) = Text外壁採用重量3.Text        '外壁採用重量3

        BufData1(341) = Text内壁仕上重量31.Text        '内壁仕上重量31
        BufData1(342) = Text内壁仕上重量32.Text        '内壁仕上重量32
        BufData1(343) = Text内壁仕上重量33.Text        '内壁仕上重量33
        BufData1(344) = Text内壁長3.Text        '内壁長3
        BufData1(345) = Text内壁開口率3.Text        '内壁開口率3
        BufData1(346) = Text内壁面積3.Text        '内壁面積3
        BufData1(347) = Text内壁重量3.Text        '内壁重量3
        BufData1(348) = Text内壁採用重量3.Text        '内壁採用重量3

        BufData1(349) = Text床仕上重量31.Text        '床仕上重量31
        BufData1(350) = Text床仕上重量32.Text        '床仕上重量32
        BufData1(351) = Text床仕上重量33.Text        '床仕上重量33
        BufData1(352) = Text床面積3.Text        '床面積3
        BufData1(353) = Text床積載荷重3.Text        '床積載荷重3
        BufData1(354) = Text床重量3.Text        '床重量3
        BufData1(355) = Text床採用重量3.Text        '床採用重量3

        BufData1(356) = Text外壁開口面積3.Text        '外壁開口面積3
        BufData1(357) = Text内壁開口面積3.Text        '内壁開口面積3

        ' These check-box states are saved as Boolean values, unlike the numeric radio codes
        ' above.
        BufData1(370) = Check外壁開口面積率1.Checked    '外壁開口面積率係数１
        BufData1(371) = Check外壁開口面積率2.Checked    '外壁開口面積率係数２
        BufData1(372) = Check外壁開口面積率3.Checked    '外壁開口面積率係数３
        BufData1(373) = Check内壁開口面積率1.Checked    '内壁開口面積率係数１
        BufData1(374) = Check内壁開口面積率2.Checked    '内壁開口面積率係数２
        BufData1(375) = Check内壁開口面積率3.Checked    '内壁開口面積率係数３

#End Region
        '２階床
        For i = 0 To 500 Step 1
            ' Yuka2Data has rows 0 to 500 and columns 0 to 19, packed at 21900 + i*20 + j. Row
            ' 500, column 19 lands on 31919, just below the table at 32000.
            For j = 0 To 19 Step 1
                BufData1(21900 + i * 20 + j) = Yuka2Data(i, j)
            Next j

        Next i
        '平面図
        For i = 0 To 200 Step 1
            For j = 0 To 9 Step 1
                ' The row stride is 15 but only columns 0 to 9 are copied, so five slots per row
                ' stay empty. Row 200, column 9 lands on 35009, below the counters that start at
                ' 35020.
                BufData1(32000 + i * 15 + j) = HojosenData(i, j)
            Next j

        Next i
        ' The element counts follow the tables, so a reader can tell how many rows of each table
        ' hold data.
        BufData1(35020) = HojosenCount
        BufData1(35900) = HashiraCount
        BufData1(35901) = Kabe1Count
        BufData1(35902) = Kabe2Count
        BufData1(35903) = OukaZaiCount
        BufData1(35904) = SujikaiCount
        BufData1(35905) = YukaCount
        BufData1(35906) = MensekiCount
        BufData1(35907) = KabetyoCount
        BufData1(35908) = KobetuMensekiCount

        BufData1(35910) = Kabe3Count
        BufData1(35911) = Yuka2Count
        BufData1(35912) = SeisinCount

        ' Three KijuntenData values are at 35920 to 35922.
        BufData1(35920) = KijuntenData(0)
        BufData1(35921) = KijuntenData(1)
        BufData1(35922) = KijuntenData(2)

        '書き込み一行目
        For i = 0 To 500 Step 1
            For j = 0 To 19 Step 1
                ' BufData2 holds three 501 x 20 tables. Each takes 10020 slots, and each starts
                ' 10100 after the previous one. For example, Kabe1Data row 0 is at 10100 and
                ' Kabe2Data row 500, column 19 ends at 30219.
                BufData2(0 + i * 20 + j) = HashiraData(i, j)
                BufData2(10100 + i * 20 + j) = Kabe1Data(i, j)
                BufData2(20200 + i * 20 + j) = Kabe2Data(i, j)

            Next j
        Next i
        For i = 0 To 500 Step 1
            For j = 0 To 19 Step 1
                ' BufData3 uses the same 10100 spacing for SujikaiData and YukaData, which ends at
                ' 20219.
                BufData3(0 + i * 20 + j) = SujikaiData(i, j)
                BufData3(10100 + i * 20 + j) = YukaData(i, j)

            Next j
        Next i


        For i = 0 To 200 Step 1
            For j = 0 To 9 Step 1
                ' Each table here has a 15-slot row stride over 10 columns. MensekiData fills
                ' 20200 to 23209 and KabetyoData fills 23300 to 26309.
                BufData3(20200 + i * 15 + j) = MensekiData(i, j)
                BufData3(23300 + i * 15 + j) = KabetyoData(i, j)

            Next j
        Next i
        ' OukaZaiData has 801 rows, so it needs 16020 slots (0 to 16019). That is why Kabe3Data
        ' starts at 16100 rather than 10100.
        For i = 0 To 800 Step 1
            For j = 0 To 19 Step 1
                BufData4(0 + i * 20 + j) = OukaZaiData(i, j)

            Next j
        Next i

        For i = 0 To 500 Step 1
            For j = 0 To 19 Step 1
                BufData4(16100 + i * 20 + j) = Kabe3Data(i, j)

            Next j
        Next i
        For i = 0 To 100 Step 1
            For j = 0 To 19 Step 1
                ' SeisinData has 101 rows, filling 26200 to 28219.
                BufData4(26200 + i * 20 + j) = SeisinData(i, j)

            Next j
        Next i
        For i = 0 To 4 Step 1

            For j = 0 To 4 Step 1
                ' KyokaiData is 5 x 5 with a row stride of 10. It uses 35910 to 35914, 35920 to
                ' 35924 and so on up to 35954.
                BufData4(35910 + i * 10 + j) = KyokaiData(i, j)
            Next j
        Next i
        ' strFpath stays empty unless FileChk is 2 or 3. FileChk 10 and any other value leave it
        ' empty.
        strFpath = ""
        ' FileChk 2 takes the path from the save dialog and splits it for later reuse. FileChk 3
        ' rebuilds the path from the stored DATADRIVE and FileName.
        If FileChk = 2 Then
            strFpath = SaveFileDialog1.FileName
            DATADRIVE = ""
            Dim Pstr1 As String
            Pstr1 = SaveFileDialog1.FileName
            ' Each pass moves the text up to and including the next "\" from Pstr1 onto DATADRIVE,
            ' with at most eleven passes. For example, "C:\data\house.dat" gives DATADRIVE
            ' "C:\data\" and leaves Pstr1 as "house.dat".
            For i = 0 To 10 Step 1
                If InStr(Pstr1, "\") > 0 Then
                    DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(Pstr1, InStr(Pstr1, "\"))
                    Pstr1 = Mid(Pstr1, InStr(Pstr1, "\") + 1)
                Else
                    Exit For
                End If
            Next
            ' This drops the trailing "\". The dialog's "/" were turned into "\" as its path was
            ' taken, so the path holds at least one.
            DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)
            ' FileName keeps only the last segment, so FileChk 3 later rebuilds the same full path
            ' as DATADRIVE & "\" & FileName.
            FileName = Pstr1
        ElseIf FileChk = 3 Then
            strFpath = DATADRIVE & "\" & FileName
        ElseIf FileChk = 10 Then

        End If
        Dim dir1 As String
        dir1 = Dir(strFpath, FileAttribute.Normal)

        ' The Templates folder serves as a scratch location for writing the file before it is
        ' copied to the target.
        strFpath2 = Environment.GetFolderPath(SpecialFolder.Templates)
        '同名のファイルがあれば削除
        If Dir(strFpath, FileAttribute.Normal) <> "" Then
            File.Delete(strFpath)
        End If
        ' The scratch route is used only when the Templates folder exists and FozonHenkoChk is
        ' False. Otherwise the buffers go straight to strFpath.
        If Directory.Exists(strFpath2) And FozonHenkoChk = False Then
            ' The scratch file shares the target's FileName, so any stale copy of that name in
            ' Templates is deleted first.
            strFpath2 = Environment.GetFolderPath(SpecialFolder.Templates) & "\" & FileName
            '同名のファイルがあれば削除
            If Dir(strFpath2, FileAttribute.Normal) <> "" Then
                File.Delete(strFpath2)
            End If
            ' FreeFile supplies an unused file number, and that number is kept in the shared
            ' fileNO.
            fileNO = FreeFile()
            FileOpen(fileNO, strFpath2, OpenMode.Binary, OpenAccess.Write)
            Try
                ' The buffers are written one after another in the order 1, 2, 3, 4, each as a
                ' whole array. A reader must take them back in that order, into arrays of the same
                ' bounds.
                FilePut(fileNO, BufData1)
                FilePut(fileNO, BufData2)
                FilePut(fileNO, BufData3)
                FilePut(fileNO, BufData4)
            Finally
                FileClose(fileNO)
            End Try
            ' The target is checked and removed again just before the copy. File.Copy with
            ' overwrite set to True also replaces any file that appears in between.
            If Dir(strFpath, FileAttribute.Normal) <> "" Then
                File.Delete(strFpath)
            End If
            File.Copy(strFpath2, strFpath, True)
            ' The scratch file is deleted once the target copy exists.
            File.Delete(strFpath2)
        Else
            ' The direct route writes the same four buffers in the same order to strFpath.
            fileNO = FreeFile()
            FileOpen(fileNO, strFpath, OpenMode.Binary, OpenAccess.Write)
            Try
                FilePut(fileNO, BufData1)
                FilePut(fileNO, BufData2)
                FilePut(fileNO, BufData3)
                FilePut(fileNO, BufData4)
            Finally
                FileClose(fileNO)
            End Try
        End If

        ' Puts back the default cursor after the file has been written.
        Cursor.Current = Cursors.Default

    End Sub

#End Region
End Class

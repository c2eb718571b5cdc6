' A Windows Forms form whose state lives in instance fields that start at their defaults: Nothing
' for the many Object fields, which can hold any value, False for the three Boolean flags and zero
' for the Integers, with a Graphics reference gZO declared beside the Integer pair wZO and hZO.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナによって生成されたコード "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
#End Region
    Dim kaberitu As Object
    Dim SentakukabeBango As Object
    Dim WorkNO As Object
    Dim YukaRitu As Object
    Dim YukaRitu1 As Object
    Dim SyuryoChk As Boolean
    Dim KabeKobaiXY As Object
    Dim KabeKobaiX As Object
    Dim KabeKobaiY As Object
    Dim TokuKabeNo As Object
    Dim Dfkijunten As Object
    Dim YukaHojosenChk As Boolean
    Dim WHasiraHaba As Object
    Dim WHasiraZaisyu As Object
    Dim WSanteiX As Object
    Dim WSanteiY As Object
    Dim WKabeAtuX As Object
    Dim WKabeAtuY As Object
    Dim WHutanHabaX As Object
    Dim WHutanHabaY As Object
    Dim SeisinHyojiChk As Boolean
    Dim gZO As System.Drawing.Graphics
    Dim wZO As Integer
    Dim hZO As Integer
    Dim fileNO As Integer
End Class

' Test helper: the program's message boxes and its main window, as the tests meet them.
' Under Mono a MessageBox is a form listed in Application.OpenForms; a Windows Forms timer still ticks inside its modal loop.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Ui
    ''' <summary>Caption and text ("caption|text") of every message box answered so far.</summary>
    Public ReadOnly Boxes As New List(Of String)

    ''' <summary>Runs action; every message box it shows is answered by answer(caption, text), or by default Yes / OK.</summary>
    Public Sub Answering(action As Action, Optional answer As Func(Of String, String, DialogResult) = Nothing)
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
                    Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                    Dim text = CStr(f.GetType().GetField("msgbox_text", flags).GetValue(f))
                    Dim buttons = CType(f.GetType().GetField("msgbox_buttons", flags).GetValue(f), MessageBoxButtons)
                    Boxes.Add(f.Text & "|" & text)
                    Dim r As DialogResult
                    If answer IsNot Nothing Then
                        r = answer(f.Text, text)
                    ElseIf buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel Then
                        r = DialogResult.Yes
                    Else
                        r = DialogResult.OK
                    End If
                    f.DialogResult = r
                    f.Close()
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    ''' <summary>True when a box whose caption or text holds part was answered.</summary>
    Public Function Saw(part As String) As Boolean
        Return Boxes.Any(Function(b) b.Contains(part))
    End Function

    ''' <summary>The program's main window as the program starts it (its default instance), shown and loaded.</summary>
    Public Function StartMain() As maincad
        CloseMain()
        Dim m As maincad = Nothing
        Answering(Sub()
                      m = Global.RalviTec.My.MyProject.Forms.maincad
                      m.Show()
                      Application.DoEvents()
                  End Sub)
        Return m
    End Function

    ''' <summary>Drops the main window without its closing questions, so the next test starts anew.</summary>
    Public Sub CloseMain()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Assembly Is GetType(maincad).Assembly AndAlso f.GetType() IsNot GetType(maincad) Then f.Dispose()
        Next
        Global.RalviTec.My.MyProject.Forms.maincad = Nothing
        Boxes.Clear()
    End Sub

    ''' <summary>Pixel on main_bord of the model point (x, y), as main_bord_MouseDown converts back.</summary>
    Public Function Pix(m As maincad, x As Double, y As Double) As System.Drawing.Point
        Dim sf = Module1.scaleFactor
        Dim w = Int(m.main_bord.Width / sf), h = Int(m.main_bord.Height / sf)
        Dim xl = Int(-w / 2 - w * Module1.GentenX), yl = Int(h / 2 + h * Module1.GentenY)
        Return New System.Drawing.Point(CInt((x - xl) * sf), CInt((yl - y) * sf))
    End Function

    ''' <summary>Calls a member of the form that is not public.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Dim mi = target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Return mi.Invoke(target, args)
    End Function
End Module

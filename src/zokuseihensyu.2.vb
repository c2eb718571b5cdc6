' Holds the form's working arrays and flag, builds the form's controls on construction, and
' releases its components before the base form's own disposal.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Dim Work(3) As Object
    Dim WWork(3) As Object
    Dim aaa(100) As String
    Dim X_Zahyo(7), Y_Zahyo(7) As Object
    Dim X_L(1), Y_L(1) As Object
    Dim KaitenKeisan(1, 7) As Object

    Private m_bFlag As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed even when releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

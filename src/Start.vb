''' <summary>
''' Shows VERSION followed by VERSIONSUB in Labelバージョン once InitializeComponent has built the
''' controls.
''' </summary>
Public Class Start

    Public Sub New()
        InitializeComponent()

        Labelバージョン.Text = VERSION & VERSIONSUB
    End Sub
End Class

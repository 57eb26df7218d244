Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmANumKey
    Inherits frmNumKey

    '注意: 以下為 Windows Form 設計工具所需的程序
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Text = "輸入連接埠"
        '
        'frmANumKey
        '
        Me.Name = "frmANumKey"
        Me.ResumeLayout(False)

    End Sub
End Class

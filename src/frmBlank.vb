' Builds a report preview form: the constructor creates the designer controls, then initForm moves
' the form to the top-left corner and sets its captions. The exit button only hides the form.
Option Compare Text

Public Class frmBlank

    Private Sub initForm()
        On Error GoTo L1
        Me.Top = 0
        Me.Left = 0
        Me.Cursor = Cursors.WaitCursor

        initCaption(Me, False)
        ' This runs after initCaption, so the window title ends up empty whatever text initCaption
        ' set.
        Me.Text = ""

        lblTitle.Text = _T("報表預覽", "")
        Me.Cursor = Cursors.Default
L0:
        On Error Resume Next
        Exit Sub
L1:
        ' An error in initForm is reported with an InitForm: prefix, and then control jumps to L0
        ' and leaves the sub.
        ErrorProc("InitForm:") : GoTo L0 : Resume Next
    End Sub

    Private Sub frmBlank_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As System.EventArgs) Handles cmdExit.Click
        On Error Resume Next
        Me.Hide()
    End Sub

    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        initForm()
    End Sub

End Class

' Holds the form's control fields, a few module-level strings, the constructor and the disposal
' override; the controls are reachable as fields only after the constructor has run
' InitializeComponent. Option Compare Text makes every string comparison in this file
' case-insensitive, using text sort order.
Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in the class attach to these controls through Handles
    ''' clauses, and they rebind automatically if a field is reassigned.
    ''' </summary>
    Friend WithEvents cmdInstallVNCservice As System.Windows.Forms.Button
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents cmdSwitchRepeater As System.Windows.Forms.Button
    Friend WithEvents txtRepeater As System.Windows.Forms.TextBox
    Friend WithEvents txtVNC_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdConnectCust As System.Windows.Forms.Button
    Friend WithEvents cmdConnectVNC As System.Windows.Forms.Button
    Friend WithEvents cmdNumClear As System.Windows.Forms.Button
    Friend WithEvents cmdNum9 As System.Windows.Forms.Button
    Friend WithEvents cmdNum8 As System.Windows.Forms.Button
    Friend WithEvents cmdNum7 As System.Windows.Forms.Button
    Friend WithEvents cmdNum6 As System.Windows.Forms.Button
    Friend WithEvents cmdNum5 As System.Windows.Forms.Button
    Friend WithEvents cmdNum4 As System.Windows.Forms.Button
    Friend WithEvents cmdNum3 As System.Windows.Forms.Button
    Friend WithEvents cmdNum2 As System.Windows.Forms.Button
    Friend WithEvents cmdNum1 As System.Windows.Forms.Button
    Friend WithEvents cmdNum0 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pag7 As System.Windows.Forms.TabPage
    Friend WithEvents cmdTestMail As System.Windows.Forms.Button
    Friend WithEvents cmdSetSMTP As System.Windows.Forms.Button
    Friend WithEvents txtSMTPLogin As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTPpwd As System.Windows.Forms.TextBox
    Friend WithEvents cmdSMTPpwd As System.Windows.Forms.Button
    Friend WithEvents cmdAttachFile As System.Windows.Forms.Button
    Friend WithEvents txtAttachFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdPrintTest2 As System.Windows.Forms.Button
    Friend WithEvents pag6 As System.Windows.Forms.TabPage
    Friend WithEvents cmdSetIP As System.Windows.Forms.Button
    Friend WithEvents cmdPrtName As System.Windows.Forms.Button
    Friend WithEvents cmdSetPort As System.Windows.Forms.Button
    Friend WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents cmdLoadBin As System.Windows.Forms.Button
    Friend WithEvents cmdInvETest As System.Windows.Forms.Button

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so it can be concatenated or compared before
    ''' it is ever assigned.
    ''' </summary>
    Dim msIPHead As String = ""
    Dim msProgID As String = "R.180101"
    ''' <summary>
    ''' Has no initializer and stays Nothing until code assigns it.
    ''' </summary>
    Dim msProgPath As String

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above is Nothing until it
    ''' does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' A false disposing value means the call comes from finalization, so managed
            ' components are left alone. The null check covers forms that never created a
            ' components container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

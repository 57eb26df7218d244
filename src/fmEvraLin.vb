' Declares the designer-side half of a Windows Forms window: the fields behind its buttons, text
' boxes, tab pages, panels and check boxes, plus a few strings and a price list held for the
' window's lifetime. It also declares the Win32 entry points for window switching and wininet
' dialing. The constructor builds the controls before anything else uses them, and Dispose tears
' down the designer container before the base form. Option Compare Text makes every string
' comparison in this file ignore case.
Option Compare Text
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.ServiceProcess
Imports Microsoft.Win32
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class fmEvraLin
	Inherits System.Windows.Forms.Form

	'Form 覆寫 Dispose 以清除元件清單。
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The Try/Finally makes sure the base form still releases its window handle even if
		' disposing the container throws.
		Try
			' The container is disposed only when disposing is True, meaning the call came from
			' Dispose and not the finalizer. It is also skipped when components is Nothing, which
			' is the case until something creates the container.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' Passing the same disposing flag keeps the base class on the same explicit or
			' finalizer path.
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'為 Windows Form 設計工具的必要項
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' With Friend WithEvents, Handles clauses in other parts of this partial class can bind to
	''' these controls. Reassigning one of these fields detaches the handlers from the old control
	''' and attaches them to the new one.
	''' </summary>
	Friend WithEvents cmdInstallVNCservice As System.Windows.Forms.Button
	Friend WithEvents cmdSelect As System.Windows.Forms.Button
	Friend WithEvents cmdSwitchRepeater As System.Windows.Forms.Button
	Friend WithEvents txtRepeater As System.Windows.Forms.TextBox
	Friend WithEvents txtVNC_ID As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cmdConnectCust As System.Windows.Forms.Button
	Friend WithEvents cmdConnectVNC As System.Windows.Forms.Button
	Friend WithEvents cmdNumClear As Button
	Friend WithEvents cmdNum9 As Button
	Friend WithEvents cmdNum8 As Button
	Friend WithEvents cmdNum7 As Button
	Friend WithEvents cmdNum6 As Button
	Friend WithEvents cmdNum5 As Button
	Friend WithEvents cmdNum4 As Button
	Friend WithEvents cmdNum3 As Button
	Friend WithEvents cmdNum2 As Button
	Friend WithEvents cmdNum1 As Button
	Friend WithEvents cmdNum0 As Button
	Friend WithEvents Label1 As Label
	Friend WithEvents pag7 As TabPage
	Friend WithEvents cmdTestMail As Button
	Friend WithEvents cmdSetSMTP As Button
	Friend WithEvents txtSMTPLogin As TextBox
	Friend WithEvents txtSMTPpwd As TextBox
	Friend WithEvents cmdSMTPpwd As Button
	Friend WithEvents cmdAttachFile As Button
	Friend WithEvents txtAttachFile As TextBox
	Friend WithEvents cmdPrintTest2 As Button
	Friend WithEvents pag6 As TabPage
	Friend WithEvents cmdSetIP As Button
	Friend WithEvents cmdPrtName As Button
	Friend WithEvents cmdSetPort As Button
	Friend WithEvents cboPrinter As ComboBox
	Friend WithEvents cmdLoadBin As Button
	Friend WithEvents cmdInvETest As Button
	Friend WithEvents cmdUpdateAP03 As Button
	Friend WithEvents cmdUpdateAP7EXE As Button
	Friend WithEvents cmdPrintTest As Button
	Friend WithEvents testPageMode As Button
	Friend WithEvents cmdPrintPicTest As Button
	Friend WithEvents cmdTSCLibTest As Button
	Friend WithEvents cmdPrintTK48x32 As Button
	Friend WithEvents cmdTMTest As Button
	Friend WithEvents cmdUpdateBK35 As Button
	Friend WithEvents cmdTestFlytechBM As Button
	Friend WithEvents txtOut As TextBox
	Friend WithEvents txtTestSite As TextBox
	Friend WithEvents cmdAPKit As Button
	Friend WithEvents cmdCC1212 As Button
	Friend WithEvents chkAutoConnect As CheckBox
	Friend WithEvents cmdSQLmangr As Button
	Friend WithEvents cmdTaskMgr As Button
	Friend WithEvents cmdSetupTV6 As Button
	Friend WithEvents cmdUninstallVNC As Button
	Friend WithEvents cmdIDDBX As Button
	Friend WithEvents cmdNetplwiz As Button
	Friend WithEvents cmdHangUpUCard As Button
	Friend WithEvents cmdDialUCard As Button
	Friend WithEvents txtInputCMD As Button
	Friend WithEvents Label3 As Label
	Friend WithEvents cmdGenID As Button
	Friend WithEvents cmdAddServer2Domain As Button
	Friend WithEvents cmdTestAR2 As Button
	Friend WithEvents cmdTestServAP7 As Button
	Friend WithEvents cmdTestAP7Mail As Button
	Friend WithEvents cmdTest1777_3504 As Button
	Friend WithEvents cmdSpoolerSrart As Button
	Friend WithEvents cmdSpoolerStop As Button
	Friend WithEvents cmdSpoolerClear As Button
	Friend WithEvents cmdDI_166 As Button
	Friend WithEvents cmdSoundTest As Button
	Friend WithEvents cmdSQLserverLog As Button
	Friend WithEvents Button1 As Button
	Friend WithEvents cmdProcessRunning As Button
	Friend WithEvents chkCallOut As CheckBox
	Friend WithEvents pnlCallOut As Panel
	Friend WithEvents cmdAnyDesk As Button
	Friend WithEvents txtCallOutID As TextBox
	Friend WithEvents Panel1 As Panel
	Friend WithEvents Label4 As Label
	Friend WithEvents cmdDrawerPortTest As Button
	Friend WithEvents cmdFixIP101 As Button
	Friend WithEvents cmdDiskMgmt As Button
	Friend WithEvents cmdPosRob As Button
	Friend WithEvents cmdUpdateBHQ As Button

	''' <summary>
	''' This list is created along with the form, so it starts empty and is never Nothing.
	''' </summary>
	Dim lsPrice As New List(Of Decimal)
	''' <summary>
	''' These strings start as empty strings rather than Nothing, so comparisons and concatenation
	''' work on them before they are assigned.
	''' </summary>
	Dim msOSType As String = ""
	Dim msIPHead As String = ""

	Dim msProgID As String = "R.220826"
	''' <summary>
	''' This field has no initializer, so it stays Nothing until code assigns it.
	''' </summary>
	Dim msProgPath As String

	''' <summary>
	''' The window is passed by its handle. The Boolean is forwarded to user32 unchanged.
	''' </summary>
	Private Declare Sub SwitchToThisWindow Lib "user32" (ByVal hWnd As IntPtr, ByVal turnon As Boolean)

	''' <summary>
	''' Each dial flag is a single bit, so flags can be combined with Or. For example, 32768 Or 8192
	''' gives 40960, and the API can test each bit separately.
	''' </summary>
	Private Const INTERNET_DIALSTATE_DISCONNECTED As Integer = 1
	Private Const INTERNET_AUTODIAL_FORCE_ONLINE As Integer = 1
	Private Const INTERNET_AUTODIAL_FORCE_UNATTENDED As Integer = 2
	Private Const INTERNET_DIAL_UNATTENDED As Integer = 32768
	Private Const INTERNET_DIAL_SHOW_OFFLINE As Integer = 16384
	Private Const INTERNET_DIAL_FORCE_PROMPT As Integer = 8192
	''' <summary>
	''' The wininet dial calls return an Integer status, and these constants are the values it is
	''' compared against.
	''' </summary>
	Private Const ERROR_SUCCESS As Integer = 0
	Private Const ERROR_INVALID_PARAMETER As Integer = 135
	''' <summary>
	''' This holds the connection number that InternetDial writes through its ByRef argument.
	''' InternetHangUp needs that same value, so it must survive unchanged from dialing until
	''' hanging up. It is an IntPtr to match the pointer-sized value the API writes.
	''' </summary>
	Private miConnection As IntPtr

	''' <summary>
	''' lpdwConnection is ByRef, so passing miConnection lets the API store the connection number
	''' there for InternetHangUp to use later.
	''' </summary>
	Private Declare Function InternetDial Lib "wininet.dll" (ByVal hwndParent As IntPtr, ByVal lpszConnectoid As String, ByVal dwFlags As Integer, ByRef lpdwConnection As IntPtr, ByVal dwReserved As Integer) As Integer
	''' <summary>
	''' The connection value is passed ByVal, so hanging up reads miConnection but does not change
	''' it.
	''' </summary>
	Private Declare Function InternetHangUp Lib "wininet.dll" (ByVal dwConnection As IntPtr, ByVal dwReserved As Integer) As Integer
	Private Declare Function InternetAutodial Lib "wininet.dll" (ByVal dwFlags As Integer, ByVal dwReserved As Integer) As Integer
	Private Declare Function InternetAutodialHangup Lib "wininet.dll" (ByVal dwReserved As Integer) As Integer

	''' <summary>
	''' InitializeComponent must run first, because until it does, every control field above is
	''' Nothing.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

End Class

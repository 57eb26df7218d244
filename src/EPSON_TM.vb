Option Compare Text

Imports System.IO
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Raw output to an ESC/POS printer and the command builders of the 出單測試 tab. Positions on the
''' e-invoice form are in mm, at 8 dots a mm.
''' </summary>
Public Module EPSON_TM

    Private Const DOTS_PER_MM As Double = 8

    ''' <summary>The printer's code page: Big5, GB2312 when LLID is GB.</summary>
    Private Function PrinterEncoding() As Encoding
        Return Encoding.GetEncoding(If(LLID = "GB", 936, 950))
    End Function

    ''' <summary>
    ''' Opens psPrinter for raw output: an IPv4 address is a network printer on TCP port 9100, COMn a
    ''' serial port at pnBaud, anything else (LPTn, a share, a path) a device or file that must exist.
    ''' </summary>
    Public Function EP_Open(ByVal psPrinter As String, ByRef phOutput As IntPtr, ByVal pnBaud As Integer, ByVal pnOption As Integer) As Boolean
        Dim loOut As Object
        Dim loIP As IPAddress = Nothing
        phOutput = IntPtr.Zero
        Try
            If IPAddress.TryParse(psPrinter, loIP) AndAlso loIP.AddressFamily = AddressFamily.InterNetwork AndAlso psPrinter Like "*.*.*.*" Then
                Dim loSocket As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
                loSocket.Connect(loIP, 9100)
                loOut = New NetworkStream(loSocket, True)
            ElseIf psPrinter Like "COM#*" Then
                Dim loPort As New SerialPort(psPrinter, pnBaud)
                loPort.Open()
                loOut = loPort
            Else
                loOut = New FileStream(psPrinter, FileMode.Open, FileAccess.Write)
            End If
        Catch ex As Exception
            ErrorSave("EP_Open", psPrinter & ":" & ex.Message)
            Return False
        End Try
        phOutput = GCHandle.ToIntPtr(GCHandle.Alloc(loOut))
        Return True
    End Function

    Public Sub EP_Put(ByVal psPrinter As String, ByVal phOutput As IntPtr, ByVal psData As String)
        EP_Put(psPrinter, phOutput, PrinterEncoding().GetBytes(psData))
    End Sub

    Public Sub EP_Put(ByVal psPrinter As String, ByVal phOutput As IntPtr, ByVal pbData As Byte())
        Dim loOut As Object = GCHandle.FromIntPtr(phOutput).Target
        If TypeOf loOut Is SerialPort Then
            DirectCast(loOut, SerialPort).Write(pbData, 0, pbData.Length)
        Else
            DirectCast(loOut, Stream).Write(pbData, 0, pbData.Length)
        End If
    End Sub

    Public Sub EP_Close(ByVal psPrinter As String, ByRef phOutput As IntPtr)
        If phOutput = IntPtr.Zero Then Exit Sub
        Dim loHandle As GCHandle = GCHandle.FromIntPtr(phOutput)
        DirectCast(loHandle.Target, IDisposable).Dispose()
        loHandle.Free()
        phOutput = IntPtr.Zero
    End Sub

    Private Function Dots(ByVal pnMM As Double, Optional ByVal pnDotsPerMM As Double = DOTS_PER_MM) As Integer
        Return CInt(pnMM * pnDotsPerMM)
    End Function

    ''' <summary>A command followed by a two-byte little-endian number.</summary>
    Private Function WithWord(ByVal pbCmd As Byte(), ByVal pnValue As Integer) As Byte()
        Return pbCmd.Concat({CByte(pnValue And &HFF), CByte((pnValue >> 8) And &HFF)}).ToArray()
    End Function

    ''' <summary>
    ''' GS ( k, model pnModel (49, 50), module size pnSize dots, error level pnLevel (48 to 51):
    ''' stores psData in the symbol area and prints it.
    ''' </summary>
    Public Function ESC_QRCode_CMD(ByVal pnModel As Integer, ByVal pnSize As Integer, ByVal pnLevel As Integer, ByVal psData As String) As Byte()
        Dim lbData As Byte() = PrinterEncoding().GetBytes(psData)
        Dim loCmd As New List(Of Byte)
        loCmd.AddRange({&H1D, &H28, &H6B, 4, 0, &H31, &H41, CByte(pnModel), 0})
        loCmd.AddRange({&H1D, &H28, &H6B, 3, 0, &H31, &H43, CByte(pnSize)})
        loCmd.AddRange({&H1D, &H28, &H6B, 3, 0, &H31, &H45, CByte(pnLevel)})
        loCmd.AddRange(WithWord({&H1D, &H28, &H6B}, lbData.Length + 3))
        loCmd.AddRange({&H31, &H50, &H30})
        loCmd.AddRange(lbData)
        loCmd.AddRange({&H1D, &H28, &H6B, 3, 0, &H31, &H51, &H30})
        Return loCmd.ToArray()
    End Function

    ''' <summary>
    ''' GS H (HRI position), GS f (HRI font), GS h (height in dots), GS w (module width), then
    ''' GS k pnType n d1...dn (pnType 69: CODE39).
    ''' </summary>
    Public Function ESC_Barcode_CMD(ByVal pnHRI As Integer, ByVal pnFont As Integer, ByVal pnHeight As Integer, ByVal pnWidth As Integer, ByVal pnType As Integer, ByVal psData As String) As Byte()
        Dim lbData As Byte() = Encoding.ASCII.GetBytes(psData)
        Dim loCmd As New List(Of Byte)
        loCmd.AddRange({&H1D, &H48, CByte(pnHRI), &H1D, &H66, CByte(pnFont), &H1D, &H68, CByte(pnHeight), &H1D, &H77, CByte(pnWidth)})
        loCmd.AddRange({&H1D, &H6B, CByte(pnType), CByte(lbData.Length)})
        loCmd.AddRange(lbData)
        Return loCmd.ToArray()
    End Function

    ''' <summary>
    ''' Page mode (ESC L) with a print area of pnWidth by pnHeight mm (ESC W) and print direction
    ''' pnDir (ESC T).
    ''' </summary>
    Public Function ESC_PageSet_CMD(ByVal pnWidth As Double, ByVal pnHeight As Double, ByVal pnDir As Integer) As Byte()
        Dim loCmd As New List(Of Byte)({&H1B, &H4C})
        loCmd.AddRange({&H1B, &H57, 0, 0, 0, 0})
        loCmd.AddRange(WithWord({}, Dots(pnWidth)))
        loCmd.AddRange(WithWord({}, Dots(pnHeight)))
        loCmd.AddRange({&H1B, &H54, CByte(pnDir)})
        Return loCmd.ToArray()
    End Function

    ''' <summary>Page-mode position: GS $ (vertical) and ESC $ (horizontal), in mm of pnDotsPerMM dots.</summary>
    Private Function Locate(ByVal pnY As Double, ByVal pnX As Double, Optional ByVal pnDotsPerMM As Double = DOTS_PER_MM) As Byte()
        Return WithWord({&H1D, &H24}, Dots(pnY, pnDotsPerMM)).Concat(WithWord({&H1B, &H24}, Dots(pnX, pnDotsPerMM))).ToArray()
    End Function

    Public Function ESC_Locate_Bar_CMD(ByVal pnY As Double, ByVal pnX As Double) As Byte()
        Return Locate(pnY, pnX)
    End Function

    Public Function ESC_Locate_QR_CMD(ByVal pnY As Double, ByVal pnX As Double) As Byte()
        Return Locate(pnY, pnX)
    End Function

    ''' <summary>
    ''' psText at (pnY, pnX) mm in font pnFont (ESC M), bold pnBold (ESC E), size pnSize (GS !: 0
    ''' normal, 1 double height, 2 double width and height), underline pnUnder (ESC -), followed by
    ''' pnFeed line feeds.
    ''' </summary>
    Public Function ESC_Prn_CMD(ByVal pnY As Double, ByVal pnX As Double, ByVal pnFont As Integer, ByVal pnFeed As Integer, ByVal pnBold As Integer, ByVal pnSize As Integer, ByVal pnUnder As Integer, ByVal psText As String) As Byte()
        Dim lbSize As Byte() = {0, &H1, &H11}
        Dim loCmd As New List(Of Byte)(Locate(pnY, pnX))
        loCmd.AddRange({&H1B, &H4D, CByte(pnFont), &H1B, &H45, CByte(pnBold), &H1D, &H21, lbSize(pnSize), &H1B, &H2D, CByte(pnUnder)})
        loCmd.AddRange(PrinterEncoding().GetBytes(psText & StrDup(pnFeed, vbLf)))
        Return loCmd.ToArray()
    End Function

    ''' <summary>
    ''' The NV graphics kept under key (pnKC1, pnKC2), printed at (pnBaseY + pnY, pnBaseX + pnX) in mm
    ''' of pnDotsPerMM dots, scaled pnScaleX by pnScaleY: GS ( L fn 69.
    ''' </summary>
    Public Function Print_NV_Data(ByVal pnY As Double, ByVal pnX As Double, ByVal pnKC1 As Integer, ByVal pnKC2 As Integer, ByVal pnScaleX As Integer, ByVal pnScaleY As Integer, ByVal pnBaseY As Double, ByVal pnBaseX As Double, ByVal pnDotsPerMM As Double) As Byte()
        Dim loCmd As New List(Of Byte)(Locate(pnBaseY + pnY, pnBaseX + pnX, pnDotsPerMM))
        loCmd.AddRange({&H1D, &H28, &H4C, 6, 0, &H30, &H45, CByte(pnKC1), CByte(pnKC2), CByte(pnScaleX), CByte(pnScaleY)})
        Return loCmd.ToArray()
    End Function

    ''' <summary>GS V pnMode pnFeed (pnMode 65, 66: feed pnFeed then cut).</summary>
    Public Function ESC_CutPaper_CMD(ByVal pnMode As Integer, ByVal pnFeed As Integer) As Byte()
        If pnMode >= 65 Then Return New Byte() {&H1D, &H56, CByte(pnMode), CByte(pnFeed)}
        Return New Byte() {&H1D, &H56, CByte(pnMode)}
    End Function

End Module

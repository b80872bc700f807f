Imports System
Imports System.Runtime.CompilerServices
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows
Imports System.Windows.Forms
Imports System.Windows.Forms.Form
Imports Microsoft.VisualBasic
Imports System.Drawing.Text
Imports System.Net
Imports System.Net.WebClient
Imports System.IO


Public Class AeroForm


    Dim NewPoint As New Point
    Dim X As Integer, Y As Integer
    Dim RealBackGroundImage As Image





#Region "WindowAeroState"


    ''' <summary>
    ''' Is Automatical change AeroBackgound to True when Aero is Enable?
    ''' </summary>
    <Category("Aero")> _
    <DefaultValue(True)> _
    <Description("Is Automatical change AeroBackgound to True when Aero is Enable?")> _
    Public Property AutoAeroChange As Boolean = True

    Private Sub FrmHyperGrahic_AeroEffectDisabled(sender As Object, e As EventArgs) Handles Me.AeroEffectDisabled
        If Me.DesignMode Then Exit Sub
        If Me.AutoAeroChange Then BackgroundImage = RealBackGroundImage
    End Sub

    Private Sub FrmHyperGrahic_AeroEffectEnabled(sender As Object, e As EventArgs) Handles Me.AeroEffectEnabled
        If Me.DesignMode Then Exit Sub
        If AutoAeroChange Then ResetAeroGlass()
    End Sub

    ''' <summary>
    ''' Is Aero Glass Enabled?
    ''' </summary>
    <DefaultValue(True)> _
    <Category("Aero")> _
    <Description("Is Aero Glass Enabled?")> _
    Public Property AeroEnabled() As Boolean
        Get
            ' This single-line If makes all three statements conditional. DWM only exists from
            ' Windows major version 6, so older systems return False without calling dwmapi.
            If Environment.OSVersion.Version.Major >= 6 Then Dim IsEnabled As Boolean : AeroAPIs.DwmIsCompositionEnabled(IsEnabled) : Return IsEnabled
            Return False
        End Get
        Set(ByVal value As Boolean)
            If Me.DesignMode Then Exit Property
            ' DwmEnableComposition is declared with PreserveSig:=False, so a failing HRESULT
            ' becomes an exception; it is discarded here.
            Try
                AeroAPIs.DwmEnableComposition(value)
            Catch ex As Exception
            End Try
        End Set
    End Property

    Dim IsGlassEnabled As Boolean

#End Region


#Region "ExceptFromAero"

    ''' <summary>
    ''' Exept From Aero 
    ''' </summary>
    Public Sub ResetAeroGlass()
        If Not AeroEnabled Then Exit Sub
        BackgroundImage = Nothing
        Dim Margins As AeroAPIs.MARGINS
        ' Margins of -1 extend the glass over the whole client area.
        Margins.Left = -1
        Margins.Right = -1
        Margins.Top = -1
        Margins.Bottom = -1
        Dim HDC As IntPtr = Me.Handle
        Dim Result As Integer = AeroAPIs.DwmExtendFrameIntoClientArea(HDC, Margins)
        ' Under DWM, black client pixels show as glass, so the black back color is what makes the
        ' extended frame visible.
        BackColor = Color.Black
    End Sub

    ''' <summary>
    '''    Exept From Aero 
    ''' </summary>
    ''' <param name="Control">Tyepof `Control`</param>
    ''' <param name="InValue">Increases from the X and Y side of the control - Default = 3</param>
    Public Sub ExceptFromAero(ByVal Control As Control, Optional ByVal InValue As Integer = 3)
        If Not AeroEnabled Then Exit Sub
        BackgroundImage = Nothing
        ' Both rectangles are taken in screen coordinates, so the result does not depend on which
        ' container holds the control.
        Dim FormSize As Rectangle = Me.RectangleToScreen(Me.ClientRectangle)
        Dim ControlSize As Rectangle = Control.RectangleToScreen(Control.ClientRectangle)
        Dim Margins As AeroAPIs.MARGINS
        ' Each margin is the gap from the form's client edge to the control plus InValue. With the
        ' client at (100,100)-(600,400), the control at (150,120)-(550,380) and InValue 3, the
        ' margins are Left 53, Right 53, Top 23, Bottom 23.
        Margins.Left = (ControlSize.Left - FormSize.Left) + InValue
        Margins.Right = (FormSize.Right - ControlSize.Right) + InValue
        Margins.Top = (ControlSize.Top - FormSize.Top) + InValue
        Margins.Bottom = (FormSize.Bottom - ControlSize.Bottom) + InValue
        Dim HDC As IntPtr = Me.Handle
        Dim Result As Integer = AeroAPIs.DwmExtendFrameIntoClientArea(HDC, Margins)
        BackColor = Color.Black
    End Sub

#End Region


#Region "DrawTextGlowAPI"

    ''' <summary>
    ''' Draw Text with Glow Value
    ''' </summary>
    ''' <param name="Graphics">Graphics</param>
    ''' <param name="text">Text</param>
    ''' <param name="fnt">Font</param>
    ''' <param name="bounds">Text Bounds</param>
    ''' <param name="Clr">Glow Color</param>
    ''' <param name="flags">Flags</param>
    Public Sub DrawTextGlow(ByVal Graphics As Graphics, ByVal text As String, ByVal fnt As Font, ByVal bounds As Rectangle, ByVal Clr As Color, ByVal flags As TextFormatFlags)
        Dim oldFont As IntPtr = IntPtr.Zero
        Dim oldBitMap As IntPtr = IntPtr.Zero
        Dim HDC As IntPtr = Graphics.GetHdc()
        Dim DIBHDC As IntPtr = AeroAPIs.CreateCompatibleDC(HDC)
        Dim dib As AeroAPIs.BITMAPINFO = New AeroAPIs.BITMAPINFO
        Dim rcTextDIB As AeroAPIs.RECT = New AeroAPIs.RECT(0, 0, (bounds.Right - bounds.Left) + (30), (bounds.Bottom - bounds.Top) + (30))
        Dim rcTextDC As AeroAPIs.RECT = New AeroAPIs.RECT(bounds.Left - (15), bounds.Top - (15), bounds.Right + (15), bounds.Bottom + (15))
        Dim hFont As IntPtr = fnt.ToHfont
        Try
            Dim renderer As VisualStyles.VisualStyleRenderer = _
                        New VisualStyles.VisualStyleRenderer(VisualStyles.VisualStyleElement.Window.Caption.Active)
            ' GDI reads biSize to identify which bitmap header layout it was given.
            dib.bmiHeader.biSize = Runtime.InteropServices.Marshal.SizeOf(dib.bmiHeader)
            dib.bmiHeader.biWidth = bounds.Width + (30)
            ' A negative height makes a top-down bitmap, so row 0 is the top row and matches the
            ' (0,0) origin of rcTextDIB.
            dib.bmiHeader.biHeight = 0 - (bounds.Height) - (30)
            dib.bmiHeader.biPlanes = 1
            ' Composited theme text writes alpha values, so the bitmap needs 32 bits per pixel.
            dib.bmiHeader.biBitCount = 32
            ' iUsage 0 is DIB_RGB_COLORS; the bits pointer argument is not used, because the
            ' bitmap is only drawn through the DC.
            Dim pBit As IntPtr = AeroAPIs.CreateDIBSection(HDC, dib, 0, Nothing, IntPtr.Zero, 0)
            oldBitMap = AeroAPIs.SelectObject(DIBHDC, pBit)
            oldFont = AeroAPIs.SelectObject(DIBHDC, hFont)
            ' dwSize must hold the structure's size before DrawThemeTextEx will accept the
            ' options.
            Dim options As New AeroAPIs.S_DTTOPTS : options.dwSize = System.Runtime.InteropServices.Marshal.SizeOf(options)
            ' DTT_COMPOSITED draws with alpha for glass; the other two flags make DrawThemeTextEx
            ' read iGlowSize and crText.
            options.dwFlags = AeroAPIs.DTT_COMPOSITED Or AeroAPIs.DTT_GLOWSIZE Or AeroAPIs.DTT_TEXTCOLOR
            ' ToWin32 produces a COLORREF, which the theme API expects for crText.
            options.crText = System.Drawing.ColorTranslator.ToWin32(Clr)
            options.iGlowSize = GlowValue
            ' A count of -1 draws the whole string up to its terminator.
            AeroAPIs.DrawThemeTextEx(renderer.Handle, DIBHDC, 0, 0, text, -1, flags, rcTextDIB, options)
            AeroAPIs.BitBlt(HDC, rcTextDC.Left, rcTextDC.Top, rcTextDC.Right - rcTextDC.Left, rcTextDC.Bottom - rcTextDC.Top, DIBHDC, 0, 0, AeroAPIs.SRCCOPY)
            ' The old font and bitmap go back into the memory DC before it is deleted, so the font
            ' and bitmap are no longer selected when they are freed. ReleaseHdc comes last because
            ' HDC is still used by the BitBlt above.
            AeroAPIs.SelectObject(DIBHDC, oldFont)
            AeroAPIs.SelectObject(DIBHDC, oldBitMap)
            AeroAPIs.DeleteDC(DIBHDC)
            AeroAPIs.DeleteObject(hFont)
            AeroAPIs.DeleteObject(pBit)
            Graphics.ReleaseHdc(HDC)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets Labels Glow Value.
    ''' </summary>
    <DefaultValue(9)> _
    <Category("Aero")> _
    <Description("Sets Labels Glow Value.")> _
    Public Property GlowValue As Integer = 9

    ''' <summary>
    ''' Is Automatical call ShowLabel for Labels?
    ''' It can be slow in big forms.
    ''' </summary>
    <DefaultValue(True)> _
    <Category("Aero")> _
    <Description("Is Automatical call ShowLabel for Labels?" & vbNewLine & "It can be slow in big forms.")> _
    Public Property AutoShowLabels As Boolean = True


    <Category("Aero")> _
    <Description("Current Aero Color.")> _
    Public Shared ReadOnly Property CurrentAeroColor() As Color
        Get
            Dim res As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                                                     "ColorizationColor", "00000000")
            ' ColorizationColor is a DWORD holding alpha in its high byte, so Color.FromArgb reads
            ' it as ARGB.
            Dim SYSCOLOR As Integer = Convert.ToInt32(CStr(CLng(res.ToString())), 10)
            Return Color.FromArgb(SYSCOLOR)
        End Get
    End Property

    ''' <summary>
    ''' Aero Glass Enabled.
    ''' </summary>
    <DefaultValue(True)> _
    <Category("Aero")> _
    <Description("Aero Glass Enabled.")> _
    Public Property AeroGlassEnabled() As Boolean
        Get
            Dim res As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                                                     "ColorizationOpaqueBlend", "00000001")
            ' An opaque-blend value of 0 means translucent glass. The setter writes the inverse:
            ' True stores 0 and False stores 1.
            Return If(res = 0, True, False)
        End Get
        Set(ByVal value As Boolean)
            Dim CurrentValue As String = If(value, "00000000", "00000001")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                                                     "ColorizationOpaqueBlend", CurrentValue, Microsoft.Win32.RegistryValueKind.DWord)
        End Set
    End Property

    ''' <summary>
    '''  Occurs when Areo Turn on.
    ''' </summary>
    <Category("Aero")> _
    <Description("Occurs when Areo Turn on.")> _
    Public Event AeroEffectEnabled(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Occurs when Areo Turn off.
    ''' </summary>
    <Category("Aero")> _
    <Description("Occurs when Areo Turn off.")> _
    Public Event AeroEffectDisabled(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Occurs when Aero Color changed.
    ''' </summary>
    <Category("Aero")> _
    <Description("Occurs when Aero Color changed.")> _
    Public Event AeroColorOrGlassChanged(ByVal Sender As Object, ByVal NewColor As Color, ByVal GlassEnabled As Boolean)

    Private WithEvents WindowListener As New HookWindow

    Private Sub WindowListener_ColorChanged() Handles WindowListener.ColorChanged
        Dim res As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                                                     "ColorizationColor", "00000000")
        Dim SYSCOLOR As Integer = Convert.ToInt32(CStr(CLng(res.ToString())), 10)
        Dim NewColor As Color = Color.FromArgb(SYSCOLOR)

        res = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", _
                                                   "ColorizationOpaqueBlend", "00000001")


        Dim GlassEnabled As Boolean = If(res = 0, True, False)

        RaiseEvent AeroColorOrGlassChanged(Me, NewColor, GlassEnabled)
    End Sub


    Private Sub WindowListener_MessageArrived(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowListener.MessageArrived
        Dim IsGlassEnabled As Boolean = AeroEnabled
        ' Events fire only on a change from the last state seen. The local IsGlassEnabled hides
        ' the field, hence Me. The field starts False, so the first message while composition is
        ' on raises AeroEffectEnabled.
        If (IsGlassEnabled) AndAlso (Not Me.IsGlassEnabled) Then
            RaiseEvent AeroEffectEnabled(Me, New EventArgs)
        ElseIf (Not IsGlassEnabled) AndAlso (Me.IsGlassEnabled) Then
            RaiseEvent AeroEffectDisabled(Me, New EventArgs)
        End If
        Me.IsGlassEnabled = IsGlassEnabled
    End Sub

#End Region


#Region "Labels"

    Dim Labels As Label() = New Label() {}
    Public Sub ShowLabel(ByVal Label As Label)
        ' The array grows by one per call and is not checked for repeats, so a label added twice
        ' is drawn twice.
        Array.Resize(Labels, Labels.Length + 1)
        Labels(Labels.Length - 1) = Label
    End Sub

    ''' <summary>
    ''' Text's DrawAlign
    ''' </summary>
    Public Property TextDrawAlign As TextFormatFlags = _
       TextFormatFlags.NoPrefix Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.VerticalCenter

    Private Sub Parent_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If Not AeroEnabled Then Exit Sub
        For Each lbl As Label In Labels
            ' The label is hidden so that only the glow-drawn copy of its text shows.
            lbl.Visible = False
            DrawTextGlow(e.Graphics, lbl.Text, lbl.Font, lbl.Bounds, lbl.ForeColor, TextDrawAlign)
        Next
    End Sub
#End Region


    Private Sub AeroForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' MousePosition is in screen coordinates. This keeps the offset from the window corner to
        ' the cursor, so the grab point stays under the cursor. With the form at (200,100) and a
        ' click at (250,130), X=50 and Y=30; moving the cursor to (400,300) puts the form at
        ' (350,270).
        X = MousePosition.X - Me.Location.X
        Y = MousePosition.Y - Me.Location.Y

    End Sub

    Private Sub AeroForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = MouseButtons.Left Then
            NewPoint = MousePosition
            NewPoint.X -= X
            NewPoint.Y -= Y
            Me.Location = NewPoint
        End If
    End Sub


    Private Sub AeroForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The designer background image must be saved before ResetAeroGlass clears it;
        ' AeroEffectDisabled restores it from here.
        RealBackGroundImage = BackgroundImage
        ResetAeroGlass()
        Dim ctr As Object

        If AutoShowLabels Then
            ' Only direct children of the form are scanned, so labels inside containers are not
            ' picked up.
            For Each ctr In Controls
                If TypeOf ctr Is Label Then ShowLabel(ctr)
            Next
        End If

        Try


            Dim IpAddressReports As String = "http://automation.whatismyip.com/n09230945.asp"
            Dim HttpRequest As HttpWebRequest
            Dim HttpResponse As HttpWebResponse
            Dim Stream As Stream

            ' The request runs synchronously during Load, so the window does not appear until the
            ' response arrives or the request fails.
            HttpRequest = WebRequest.Create(IpAddressReports)
            HttpResponse = HttpRequest.GetResponse
            Stream = HttpResponse.GetResponseStream
            Dim StandartReader As StreamReader
            StandartReader = New StreamReader(Stream)
            ' The response body is shown exactly as returned.
            Label3.Text = StandartReader.ReadToEnd

        Catch ex As Exception
            MsgBox("We couldn't retriever your IP Address, check that you have an active, working Internet connection. If it still doesn't work please contact us. http://support.vendor.example/contact-us.php", MsgBoxStyle.Information)
        End Try
        ' This line also runs after a failure, and then appends Label3's designer text. The hidden
        ' RichTextBox1 holds the text used by Save and Print.
        RichTextBox1.Text = RichTextBox1.Text & Label3.Text
    End Sub

    
    Private Sub VisitNuSoftsWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitNuSoftsWebsiteToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        PrintDocument1.Print()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim printFont As New Font("Aerial", 14, FontStyle.Regular)
        ' Coordinates are in the default page unit of hundredths of an inch. HasMorePages is never
        ' set, so exactly one page prints.
        e.Graphics.DrawString(RichTextBox1.Text, printFont, Brushes.Black, 100, 100)
    End Sub

    Private Sub SaveKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveKeyToolStripMenuItem.Click
        Dim filedlg As New SaveFileDialog()
        filedlg.Filter = "Text Files (*.txt)|*.txt|ALL FILES (*.*)|*.*"
        filedlg.Title = "Save IP Address"
        filedlg.CheckPathExists = True
        ' On Cancel, FileName stays empty; WriteAllText then throws, the Catch swallows it, and no
        ' file is written.
        filedlg.ShowDialog(Me)


        Try

            ' False overwrites any existing file instead of appending.
            My.Computer.FileSystem.WriteAllText(filedlg.FileName, RichTextBox1.Text, False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub savebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savebtn.Click
        Dim filedlg As New SaveFileDialog()
        filedlg.Filter = "Text Files (*.txt)|*.txt|ALL FILES (*.*)|*.*"
        filedlg.Title = "Save IP Address"
        filedlg.CheckPathExists = True
        filedlg.ShowDialog(Me)


        Try

            My.Computer.FileSystem.WriteAllText(filedlg.FileName, RichTextBox1.Text, False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub printbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printbtn.Click
        PrintDocument1.Print()
    End Sub

    Private Sub visitbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles visitbtn.Click
        System.Diagnostics.Process.Start("http://vendor.example")
    End Sub


    Public Class HookWindow
        Inherits NativeWindow
        ''' <summary>
        ''' &amp;H31E is the message DWM broadcasts when composition is turned on or off.
        ''' </summary>
        Private Const WM_SYSCOLORCHANGE As Integer = &H31E
        Private Const WM_DWMNCRENDERINGCHANGED As Integer = &H31F
        Private Const WM_DWMCOLORIZATIONCOLORCHANGED As Integer = &H320
        Public Event MessageArrived(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ColorChanged()
        Public Sub New()
            Dim cp As New CreateParams
            cp.Caption = ""
            ' Default CreateParams make an invisible top-level window, which still receives the
            ' broadcast DWM messages.
            CreateHandle(cp)
        End Sub
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            If m.Msg = WM_SYSCOLORCHANGE Or m.Msg = WM_DWMNCRENDERINGCHANGED Then RaiseEvent MessageArrived(Me, New EventArgs)
            If m.Msg = WM_DWMCOLORIZATIONCOLORCHANGED Then RaiseEvent ColorChanged()
            MyBase.WndProc(m)
        End Sub
    End Class

    Public Class AeroAPIs

        ''' <summary>
        ''' PreserveSig:=False turns a failing HRESULT into an exception rather than a return value.
        ''' </summary>
        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Shared Function DwmEnableComposition(ByVal bEnable As Boolean) As Object : End Function
        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Shared Function DwmEnableBlurBehindWindow(ByVal hWnd As IntPtr, ByVal pBlurBehind As Dwm_BlurBehind) As Integer : End Function
        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Shared Function DwmGetColorizationColor(ByVal pcrColorization As Integer, <MarshalAs(UnmanagedType.Bool)> ByVal pfOpaqueBlend As Boolean) As Object : End Function
        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Shared Function DwmRegisterThumbnail(ByVal dest As IntPtr, ByVal source As IntPtr) As IntPtr : End Function
        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Shared Function DwmUnregisterThumbnail(ByVal hThumbnail As IntPtr) As Object : End Function
        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Shared Function DwmUpdateThumbnailProperties(ByVal hThumbnail As IntPtr, ByVal props As Dwm_ThumbnailProperties) As Object : End Function
        <DllImport("dwmapi.dll", PreserveSig:=False)> _
        Shared Function DwmQueryThumbnailSourceSize(ByVal hThumbnail As IntPtr, ByVal size As Size) As Object : End Function

        <StructLayout(LayoutKind.Sequential)> _
        Public Structure Dwm_ThumbnailProperties
            Public Const DWM_TNP_RECTDESTINATION As UInt32 = &H1
            Public Const DWM_TNP_RECTSOURCE As UInt32 = &H2
            Public Const DWM_TNP_OPACITY As UInt32 = &H4
            Public Const DWM_TNP_VISIBLE As UInt32 = &H8
            Public Const DWM_TNP_SOURCECLIENTAREAONLY As UInt32 = &H10
            Public dwFlags As UInt64
            Public rcDestination As RECT
            Public rcSource As RECT
            Public opacity As Byte
            <MarshalAs(UnmanagedType.Bool)> _
            Public fVisible As Boolean
            <MarshalAs(UnmanagedType.Bool)> _
            Public fSourceClientAreaOnly As Boolean
        End Structure

        <StructLayout(LayoutKind.Sequential)> _
        Public Structure RECT

            Public Left As Integer
            Public Top As Integer
            Public Right As Integer
            Public Bottom As Integer

            Public Sub New(ByVal iLeft As Integer, ByVal iTop As Integer, ByVal iRight As Integer, ByVal iBottom As Integer)
                Left = iLeft : Top = iTop : Right = iRight : Bottom = iBottom
            End Sub

        End Structure

        <StructLayout(LayoutKind.Sequential)> _
        Public Structure BITMAPINFO
            Public bmiHeader As BITMAPINFOHEADER
            Public bmiColors As RGBQUAD
        End Structure

        <StructLayout(LayoutKind.Sequential)> _
        Public Structure RGBQUAD
            Dim rgbBlue As Byte
            Dim rgbGreen As Byte
            Dim rgbRed As Byte
            Dim rgbReserved As Byte
        End Structure

        <StructLayout(LayoutKind.Sequential)> _
        Public Structure BITMAPINFOHEADER
            Dim biSize As Integer
            Dim biWidth As Integer
            Dim biHeight As Integer
            Dim biPlanes As Short
            Dim biBitCount As Short
            Dim biCompression As Integer
            Dim biSizeImage As Integer
            Dim biXPelsPerMeter As Integer
            Dim biYPelsPerMeter As Integer
            Dim biClrUsed As Integer
            Dim biClrImportant As Integer
        End Structure

        <StructLayout(LayoutKind.Sequential)> _
        Public Structure S_DTTOPTS
            Public dwSize As Integer
            Public dwFlags As Integer
            Public crText As Integer
            Public crBorder As Integer
            Public crShadow As Integer
            Public iTextShadowType As Integer
            Public ptShadowOffset As Point
            Public iBorderSize As Integer
            Public iFontPropId As Integer
            Public iColorPropId As Integer
            Public iStateId As Integer
            Public fApplyOverlay As Boolean
            Public iGlowSize As Integer
            Public pfnDrawTextCallback As Integer
            Public lParam As IntPtr
        End Structure

        Public Const WM_SYSCOLORCHANGE As Integer = &H15
        Public Const DTT_COMPOSITED As Integer = 8192
        Public Const DTT_GLOWSIZE As Integer = 2048
        Public Const DTT_TEXTCOLOR As Integer = 1
        Public Const SRCCOPY As Integer = &HCC0020

        <DllImport("gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Public Shared Function CreateDIBSection(ByVal hdc As IntPtr, ByRef pbmi As BITMAPINFO, ByVal iUsage As UInteger, ByVal ppvBits As Integer, ByVal hSection As IntPtr, ByVal dwOffset As UInteger) As IntPtr : End Function
        <DllImport("gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Public Shared Function CreateCompatibleDC(ByVal hDC As IntPtr) As IntPtr : End Function
        <DllImport("gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Public Shared Function SelectObject(ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr : End Function
        <DllImport("gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Public Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean : End Function
        <DllImport("gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Public Shared Function DeleteDC(ByVal hdc As IntPtr) As Boolean : End Function
        <DllImport("gdi32.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Public Shared Function BitBlt(ByVal hdc As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean : End Function

        <DllImport("dwmapi.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Public Shared Function DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef margins As MARGINS) As Integer : End Function
        <DllImport("dwmapi.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Public Shared Sub DwmIsCompositionEnabled(ByRef IsIt As Boolean) : End Sub
        <DllImport("UxTheme.dll", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True)> _
        Public Shared Function DrawThemeTextEx(ByVal hTheme As IntPtr, ByVal hdc As IntPtr, ByVal iPartId As Integer, ByVal iStateId As Integer, ByVal text As String, ByVal iCharCount As Integer, ByVal dwFlags As Integer, ByRef pRect As RECT, ByRef pOptions As S_DTTOPTS) As Integer : End Function

        Public Structure MARGINS
            Public Left As Integer
            Public Right As Integer
            Public Top As Integer
            Public Bottom As Integer
        End Structure

        Public Class HookWindow
            Inherits NativeWindow
            Public Event MessageArrived(ByVal sender As Object, ByVal e As EventArgs)
            Public Sub New()
                Dim cp As New CreateParams
                CreateHandle(cp)
            End Sub
            Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
                ' This nested listener reacts to AeroAPIs.WM_SYSCOLORCHANGE (&H15), not to the DWM
                ' messages used by the outer HookWindow.
                If m.Msg = WM_SYSCOLORCHANGE Then RaiseEvent MessageArrived(Me, New EventArgs)
                MyBase.WndProc(m)
            End Sub
        End Class

        <StructLayout(LayoutKind.Sequential)> _
        Public Structure Dwm_BlurBehind
            Public Const DWM_BB_ENABLE As UInteger = &H1
            Public Const DWM_BB_BLURREGION As UInteger = &H2
            Public Const DWM_BB_TRANSITIONONMAXIMIZED As UInteger = &H4
            Public dwFlags As UInt64
            <MarshalAs(UnmanagedType.Bool)> _
            Public fEnable As Boolean
            Public hRegionBlur As IntPtr
            <MarshalAs(UnmanagedType.Bool)> _
            Public fTransitionOnMaximized As Boolean
        End Structure

    End Class

End Class

' Reads the screen's logical DPI through GDI, keeps its ratio to the 96-DPI baseline in the shared
' scalex and scaley fields, and uses that ratio to shrink forms and the fonts of their controls.
' IntiScaling refreshes the shared factors, and FontAdjustSize, SetFormSize and the private Scale
' helpers depend on those values. FontAdjustSize handles a form's top-level controls and passes
' each one to the recursive ModifyCtrlFontSize for its children. Controls are told apart by their
' CompanyName and ProductName strings, so standard WinForms controls and Infragistics controls get
' separate handling. The other members are Win32 declarations and small routines that query fonts
' or apply one to a window found by its title.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

''' <summary>
''' Handle the 120DPI problem
''' </summary>
''' <remarks></remarks>
Public Class SystemDPI

#Region "API Declarations and enumerations"

    ''' <summary>
    ''' Standard GDI index for GetDeviceCaps giving logical pixels per inch along the screen width;
    ''' the next constant is the same index for the height.
    ''' </summary>
    Private Const LOGPIXELSX As Long = 88
    Private Const LOGPIXELSY As Long = 90

    ''' <summary>
    ''' With a zero handle GetDC returns the device context of the whole screen; each caller here
    ''' pairs it with ReleaseDC on the same zero handle.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function GetDC(ByVal hwnd As IntPtr) As IntPtr
    End Function

    <DllImport("gdi32.dll", ExactSpelling:=True, CharSet:=CharSet.Auto, SetLastError:=True)> Public Shared Function GetDeviceCaps(ByVal hDC As IntPtr, ByVal nIndex As Integer) As Integer
    End Function

    <DllImport("User32.dll", SetLastError:=True)> Public Shared Function ReleaseDC(ByVal hwnd As IntPtr, ByVal hDC As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Message id that SetTrueTypeFont sends to give a window a new font handle.
    ''' </summary>
    Private Const WM_SETFONT As Long = &H30

    Private Const LF_FACESIZE As Integer = 32

    ''' <summary>
    ''' Sequential layout lets Marshal.StructureToPtr write the fields in the order GDI's LOGFONT
    ''' expects; the face name is a fixed inline array of 32 characters, the size LF_FACESIZE names.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure LogFont
        Public nHeight As Integer
        Public nWidth As Integer
        Public nEscapement As Integer
        Public nOrientation As Integer
        Public fnWeight As Integer
        Public fdwItalic As Byte
        Public fdwUnderline As Byte
        Public fdwStrikeOut As Byte
        Public fdwCharSet As Byte
        Public fdwOutputPrecision As Byte
        Public fdwClipPrecision As Byte
        Public fdwQuality As Byte
        Public fdwPitchAndFamily As Byte
        <VBFixedString(32), MarshalAs(UnmanagedType.ByValArray, SizeConst:=&H20)> Public lpszFace() As Char
    End Structure

    Private Const CF_APPLY As Integer = 512
    Private Const CF_EFFECTS As Integer = 256
    Private Const CF_FIXEDPITCHONLY As Integer = 16384
    Private Const CF_INITTOLOGFONTSTRUCT As Integer = 64
    Private Const CF_NOVECTORFONTS As Integer = 2048
    Private Const CF_PRINTERFONTS As Integer = 2
    Private Const CF_SCREENFONTS As Integer = 1
    Private Const CF_TTONLY As Integer = 262144

    ''' <summary>
    ''' Holds the settings for the common font dialog; window and pointer fields are declared as
    ''' 32-bit Integer, and ChooseMyFont fills only the size, owner and flags.
    ''' </summary>
    Public Structure CHOOSEFONT
        Public lStructSize As Integer
        Public hwndOwner As Integer
        Public hDC As Integer
        Public lpLogFont As Integer
        Public iPointSize As Integer
        Public flags As Integer
        Public rgbColors As Integer
        Public lCustData As Integer
        Public lpfnHook As Integer
        Public lpTemplateName As String
        Public hInstance As Integer
        Public lpszStyle As String
        Public nFontType As Short
        Public MISSING_ALIGNMENT As Short
        Public nSizeMin As Integer
        Public nSizeMax As Integer
    End Structure

    ''' <summary>
    ''' Index values for GetStockObject; NULL_BRUSH and HOLLOW_BRUSH share the value 5, so both
    ''' names select the same stock object.
    ''' </summary>
    Public Enum StockObjects
        WHITE_BRUSH = 0
        LTGRAY_BRUSH = 1
        GRAY_BRUSH = 2
        DKGRAY_BRUSH = 3
        BLACK_BRUSH = 4
        NULL_BRUSH = 5
        HOLLOW_BRUSH = 5
        WHITE_PEN = 6
        BLACK_PEN = 7
        NULL_PEN = 8
        OEM_FIXED_FONT = 10
        ANSI_FIXED_FONT = 11
        ANSI_VAR_FONT = 12
        SYSTEM_FONT = 13
        DEVICE_DEFAULT_FONT = 14
        DEFAULT_PALETTE = 15
        SYSTEM_FIXED_FONT = 16
        DEFAULT_GUI_FONT = 17
        DC_BRUSH = 18
        DC_PEN = 19
    End Enum

    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Public Structure POINTAPI
        Public X As Integer
        Public y As Integer
    End Structure

    ''' <summary>
    ''' Instance state used by GetTextExtend: Pt is the point whose window is looked up, and mWnd,
    ''' WR and hDC receive that window, its rectangle and its device context.
    ''' </summary>
    Private Pt As POINTAPI
    Private mWnd As Integer
    Private WR As RECT
    Private hDC As Integer
    Private TextSize As POINTAPI
    Private CX As Integer
    Private CY As Integer

    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Private Shared Function SendMessage(ByVal hWnd As HandleRef, ByVal Msg As UInt32, ByVal wParam As IntPtr, ByRef lParam As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", SetLastError:=True)> Private Shared Function FindWindow(ByVal lpClassName As Integer, ByVal lpWindowName As String) As IntPtr
    End Function

    <DllImport("Gdi32.dll")> Public Shared Function SelectObject(ByVal hdc As IntPtr, ByVal hObject As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' ANSI entry point that takes a pointer to a LOGFONT in unmanaged memory; AdjustForDPI builds
    ''' that block with Marshal before calling it.
    ''' </summary>
    Public Declare Function CreateFontIndirect Lib "gdi32" Alias "CreateFontIndirectA" (ByVal lpLogFont As IntPtr) As IntPtr

    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As IntPtr) As Boolean

    <DllImport("gdi32.dll")> Private Shared Function GetStockObject(ByVal fnObject As StockObjects) As IntPtr
    End Function

#Region "More API"

    ''' <summary>
    ''' The structure is passed ByRef so the dialog can write the user's choice back into the
    ''' caller's CHOOSEFONT.
    ''' </summary>
    Public Declare Function ChooseFontFun Lib "comdlg32.dll" Alias "ChooseFontA" (ByRef pChoosefont As CHOOSEFONT) As Long

    Public Declare Function GetTextMetrics Lib "gdi32" Alias "GetTextMetricsA" (ByVal hdc As Long, ByVal lpMetrics As TEXTMETRIC) As Integer

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto), Serializable()> Public Structure TEXTMETRIC
        Dim tmHeight As Integer
        Dim tmAscent As Integer
        Dim tmDescent As Integer
        Dim tmInternalLeading As Integer
        Dim tmExternalLeading As Integer
        Dim tmAveCharWidth As Integer
        Dim tmMaxCharWidth As Integer
        Dim tmWeight As Integer
        Dim tmOverhang As Integer
        Dim tmDigitizedAspectX As Integer
        Dim tmDigitizedAspectY As Integer
        Dim tmFirstChar As Char
        Dim tmLastChar As Char
        Dim tmDefaultChar As Char
        Dim tmBreakChar As Char
        Dim tmItalic As Byte
        Dim tmUnderlined As Byte
        Dim tmStruckOut As Byte
        Dim tmPitchAndFamily As Byte
        Dim tmCharSet As Byte
    End Structure

    Private Declare Function GetTextExtentPoint32 Lib "gdi32" Alias "GetTextExtentPoint32A" (ByVal hDC As IntPtr, ByVal lpsz As String, ByVal cbString As Integer, ByRef lpSize As Size) As Integer
    Private Declare Function WindowFromPoint Lib "user32" (ByVal xPoint As Long, ByVal yPoint As Long) As Long
    Private Declare Function GetCursorPos Lib "user32" (ByVal lpPoint As Point) As Long
    Private Declare Function GetWindowRect Lib "user32" (ByVal hwnd As Long, ByVal lpRect As RECT) As Long
    Private Declare Function GetTextExtentPoint32 Lib "gdi32" Alias "GetTextExtentPoint32A" (ByVal hdc As Long, ByVal lpsz As String, ByVal cbString As Long, ByVal lpSize As POINTAPI) As Long
    Private Declare Function GetWindowDC Lib "user32" (ByVal hwnd As Long) As Long

#End Region

#End Region

    ''' <summary>
    ''' Ratio of screen DPI to 96 for each axis, so 120 DPI gives 1.25 and 96 gives 1.0. They are
    ''' Shared, so every instance and both Scale helpers see whatever IntiScaling or SetTrueTypeFont
    ''' last wrote, and they stay 0 until one of those runs.
    ''' </summary>
    Public Shared scalex As Double
    Public Shared scaley As Double

    ''' <summary>
    ''' The Double product is converted back to Integer on return, so 13 at a factor of 1.25 gives
    ''' 16.25 and returns 16.
    ''' </summary>
    Private Shared Function Scale_Y(ByVal Y As Integer) As Integer
        Return Y * scaley
    End Function

    Private Shared Function Scale_x(ByVal x As Integer) As Integer
        Return x * scalex
    End Function

#Region "Other DPI stuff"

    ''' <summary>
    ''' Reads both axes from the screen DC into the shared fields but returns only the horizontal
    ''' factor, which callers use as the single scale for width, height and font size; for example,
    ''' 144 DPI returns 1.5.
    ''' </summary>
    Public Shared Function IntiScaling() As Double
        Dim dc As IntPtr = GetDC(IntPtr.Zero)
        scalex = GetDeviceCaps(dc, LOGPIXELSX) / 96
        scaley = GetDeviceCaps(dc, LOGPIXELSY) / 96
        ReleaseDC(IntPtr.Zero, dc)
        Return scalex
    End Function

    ''' <summary>
    ''' Refreshes the shared factors, then sends the stock default GUI font to the window whose
    ''' title matches the fixed string and also selects that font into the screen DC before
    ''' releasing it.
    ''' </summary>
    Public Sub SetTrueTypeFont()

        Dim hDC As IntPtr

        Dim fnt As Integer
        Dim lWnd As HandleRef
        Dim hWnd As IntPtr

        hDC = GetDC(IntPtr.Zero)
        scalex = GetDeviceCaps(hDC, LOGPIXELSX) / 96
        scaley = GetDeviceCaps(hDC, LOGPIXELSY) / 96
        fnt = GetStockObject(StockObjects.DEFAULT_GUI_FONT)
        hWnd = FindWindow(0, "EzBackup 5.0")
        lWnd = New HandleRef(Me, hWnd)
        SendMessage(lWnd, WM_SETFONT, fnt, Nothing)

        SelectObject(hDC, fnt)
        ReleaseDC(IntPtr.Zero, hDC)
    End Sub

    ''' <summary>
    ''' AdjustForDPI used to set adjest for DPI
    ''' </summary>
    Public Shared Sub AdjustForDPI()

        ' Only the height is filled in, so all other LOGFONT fields stay zero; the 13-pixel height
        ' is scaled vertically, giving 16 at 120 DPI, or 0 if scaley has not yet been set.
        Dim lf As New LogFont
        lf.nHeight = Scale_Y(13)

        Dim hFont As IntPtr
        ' Unmanaged memory sized to the marshalled LOGFONT; the Finally block frees it even when
        ' StructureToPtr or font creation throws.
        hFont = System.Runtime.InteropServices.Marshal.AllocHGlobal(System.Runtime.InteropServices.Marshal.SizeOf(lf))
        Try
            System.Runtime.InteropServices.Marshal.StructureToPtr(lf, hFont, False)
            ' The new font handle is deleted at once, so this call keeps no GDI font alive
            ' afterwards.
            Dim hFont1 As IntPtr = CreateFontIndirect(hFont)
            DeleteObject(hFont1)

        Catch exp As Exception
            MsgBox("Message=" & exp.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Finally
            System.Runtime.InteropServices.Marshal.FreeHGlobal(hFont)
        End Try

    End Sub

    Public Shared Sub ChooseMyFont()

        ' lStructSize must hold the marshalled size before the dialog is shown; the flags restrict
        ' the list to TrueType screen fonts, and the owner is the window found by its title.
        Dim cf As New CHOOSEFONT
        Dim ForeHWnd As IntPtr
        cf.lStructSize = System.Runtime.InteropServices.Marshal.SizeOf(cf)

        ForeHWnd = FindWindow(0, "EzBackup 5.0")
        cf.hwndOwner = ForeHWnd

        cf.flags = CF_TTONLY Or CF_SCREENFONTS
        ChooseFontFun(cf)

    End Sub

    ''' <summary>
    ''' Queries the text metrics of the screen DC's current font and reads its character cell
    ''' height, then releases the DC.
    ''' </summary>
    Private Sub GetTextMetrix()
        Dim tm As New TEXTMETRIC
        Dim dc As IntPtr

        Dim FontHeigth As Integer

        dc = GetDC(IntPtr.Zero)
        GetTextMetrics(dc, tm)

        FontHeigth = tm.tmHeight

        ReleaseDC(IntPtr.Zero, dc)
    End Sub

    ''' <summary>
    ''' Scales an 8-pixel offset to the current DPI (10 at a factor of 1.25), finds the window under
    ''' Pt, and measures a sample string in that window's device context.
    ''' </summary>
    Private Sub GetTextExtend()
        Dim str As String
        Dim nx As Integer
        Dim ny As Integer
        Dim mRect As Rectangle
        Dim mSz As Size

        nx = Scale_x(8)
        ny = Scale_Y(8)

        mWnd = WindowFromPoint(Pt.X, Pt.y)
        GetWindowRect(mWnd, WR)
        hDC = GetWindowDC(mWnd)
        str = "Hello"
        GetTextExtentPoint32(hDC, str, str.Length, mSz)
        mRect = New Rectangle(0, 0, 15, 15)

    End Sub

#End Region

#Region "Font and form scaling"

    ''' <summary>
    ''' Divides each top-level control's font size by the DPI factor and leaves fonts alone at 96
    ''' DPI. At a factor of 1.25, a 9 pt font becomes 7.2 pt, while a 7 pt font would become 5.6 pt,
    ''' which is below the 6 pt floor, so it is left unchanged.
    ''' </summary>
    Public Sub FontAdjustSize(ByVal Form As Form)

        Dim MyCtrl As Control
        Dim MySize As Single = 0

        Dim ScaleFactor As Double = IntiScaling()

        If (ScaleFactor = 1) Then Exit Sub

        For Each MyCtrl In Form.Controls

            Try

                ' CompanyName is taken from the control's assembly, so standard controls and
                ' Infragistics controls take different branches; any other control is only
                ' recursed into.
                If MyCtrl.CompanyName.Contains("Microsoft") Then

                    MySize = MyCtrl.Font.Size / ScaleFactor
                    If MySize >= 6 Then
                        MyCtrl.Font = New Font(MyCtrl.Font.Name, MySize, MyCtrl.Font.Style)
                    End If

                ElseIf MyCtrl.CompanyName.Contains("Infragistics") Then

                    Try

                        MySize = MyCtrl.Font.Size / ScaleFactor
                        If MySize < 6 Then Exit Try
                        MyCtrl.Font = New Font(MyCtrl.Font.Name, MySize, MyCtrl.Font.Style)

                        Try
                            Try
                                ' Option sets are recognised by the UltraWinEditors product name
                                ' plus a name starting with "os", and their appearance font is
                                ' shrunk separately from Font. A name shorter than two characters
                                ' throws here and lands in the surrounding Catch, which skips the
                                ' rest of this block.
                                If MyCtrl.ProductName.Contains("UltraWinEditors") AndAlso MyCtrl.Name.Substring(0, 2) = "os" Then
                                    Dim tempCtrl As Infragistics.Win.UltraWinEditors.UltraOptionSet = CType(MyCtrl, Infragistics.Win.UltraWinEditors.UltraOptionSet)
                                    MySize = tempCtrl.Appearance.FontData.SizeInPoints / ScaleFactor
                                    If MySize < 6 Then Exit Try
                                    tempCtrl.Appearance.FontData.SizeInPoints = MySize
                                    Exit Try
                                End If

                                If MyCtrl.ProductName.Contains("UltraWinExplorerBar") AndAlso MyCtrl.Name.Contains("ExplorerBar") Then

                                    Dim ExBar As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar = CType(MyCtrl, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar)
                                    Dim ExG As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup

                                    ' Each group reads the owning bar's font size, and the loop
                                    ' stops at the first value below the 6 pt floor.
                                    For Each ExG In ExBar.Groups
                                        MySize = ExG.ExplorerBar.Font.Size / ScaleFactor
                                        If MySize < 6 Then Exit For
                                        ExG.ExplorerBar.Appearance.FontData.SizeInPoints = 0S
                                    Next

                                End If
                                Exit Try
                            Catch exp As Exception
                                Exit Try
                            End Try
                        Catch exp As Exception
                            Exit Try
                        End Try
                    Catch exp As Exception
                    End Try

                End If

                ' Children are processed whether or not this control's own font changed; an
                ' exception for this control skips its children, but the loop moves on to the next
                ' control.
                ModifyCtrlFontSize(MyCtrl, ScaleFactor)

            Catch exp As Exception
            End Try


        Next

    End Sub

    ''' <summary>
    ''' Depth-first counterpart of FontAdjustSize for child controls. A child whose Font is the very
    ''' object its parent holds is treated as inheriting that font, since the parent's size was
    ''' already reduced.
    ''' </summary>
    Public Sub ModifyCtrlFontSize(ByRef Control As Control, ByVal Scale As Double)

        Dim MyCtrl As Control
        Dim MySize As Single = 0

        For Each MyCtrl In Control.Controls

            Try

                MySize = 0

                If MyCtrl.CompanyName.Contains("Microsoft") Then

                    MySize = MyCtrl.Font.Size / Scale
                    ' The identity check keeps an inherited font from being divided a second time;
                    ' otherwise 9 pt would go to 7.2 pt at the parent and then to 5.76 pt here.
                    If MySize >= 6 AndAlso MyCtrl.Font IsNot Control.Font Then
                        MyCtrl.Font = New Font(MyCtrl.Font.Name, MySize, MyCtrl.Font.Style)
                    End If

                ElseIf MyCtrl.CompanyName.Contains("Infragistics") Then

                    Try

                        ' Infragistics children with an inherited font keep its size, but they
                        ' still receive a new Font object, so later changes to the parent's font
                        ' no longer reach them.
                        MySize = If(MyCtrl.Font Is Control.Font, MyCtrl.Font.Size, MyCtrl.Font.Size / Scale)
                        If MySize < 6 Then Exit Try
                        MyCtrl.Font = New Font(MyCtrl.Font.Name, MySize, MyCtrl.Font.Style)

                        Try
                            Try
                                If MyCtrl.ProductName.Contains("UltraWinEditors") AndAlso MyCtrl.Name.Substring(0, 2) = "os" Then
                                    Dim tempCtrl As Infragistics.Win.UltraWinEditors.UltraOptionSet = CType(MyCtrl, Infragistics.Win.UltraWinEditors.UltraOptionSet)
                                    MySize = tempCtrl.Appearance.FontData.SizeInPoints / Scale
                                    If MySize < 6 Then Exit Try
                                    tempCtrl.Appearance.FontData.SizeInPoints = MySize
                                    Exit Try
                                End If

                                If MyCtrl.ProductName.Contains("UltraWinExplorerBar") AndAlso MyCtrl.Name.Contains("ExplorerBar") Then

                                    Dim ExBar As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar = CType(MyCtrl, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar)
                                    Dim ExG As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup

                                    ' Unlike FontAdjustSize, this path recreates the explorer
                                    ' bar's font and its groups' fonts at their current size
                                    ' instead of dividing them.
                                    MySize = ExBar.Font.Size
                                    If MySize < 6 Then Exit Try
                                    ExBar.Font = New Font(ExBar.Font.Name, MySize, ExBar.Font.Style)

                                    For Each ExG In ExBar.Groups
                                        MySize = ExG.ExplorerBar.Font.Size
                                        If MySize < 6 Then Exit For
                                        ExG.ExplorerBar.Font = New Font(ExG.ExplorerBar.Font.Name, MySize, ExG.ExplorerBar.Font.Style)
                                        ExG.ExplorerBar.Appearance.FontData.SizeInPoints = 0S
                                    Next

                                End If
                                Exit Try
                            Catch exp As Exception
                                Exit Try
                            End Try
                        Catch exp As Exception
                            Exit Try
                        End Try
                    Catch exp As Exception
                    End Try

                End If


                ' Recurses into this child's own children with the same factor, so nested panels
                ' and group boxes are handled at every depth.
                ModifyCtrlFontSize(MyCtrl, Scale)

            Catch exp As Exception
            End Try


        Next

    End Sub

    ''' <summary>
    ''' Divides both form dimensions by the horizontal factor, so 800x600 at 1.25 becomes 640x480;
    ''' at 96 DPI the form keeps its size.
    ''' </summary>
    Public Sub SetFormSize(ByVal Form As Form)

        Dim ScaleFactor As Double = IntiScaling()

        If (ScaleFactor = 1) Then Exit Sub

        Form.Size = New Size(Form.Width / ScaleFactor, Form.Height / ScaleFactor)

    End Sub

#End Region

End Class

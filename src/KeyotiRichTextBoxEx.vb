' Extends the inherited rich text box with Win32 messages for character formatting, page printing
' and batched updates. Each formatting call fills a CHARFORMAT-style structure whose mask names
' the attributes to change, copies it to unmanaged memory, sends it to the control's window for
' the current selection and frees the memory straight after. Printing calls FormatRange once per
' page, converting print bounds from hundredths of an inch to twips and getting back the first
' character that did not fit; FormatRangeDone follows the last page. BeginUpdate and EndUpdate
' share a nesting counter, so only the outermost pair suspends and restores redraw and change
' notifications.
Imports System.Windows.Forms
Imports System
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Public Class KeyotiRichTextBoxEx
    Inherits Keyoti.RapidSpell.AYTRichTextBox
#Region "MeasureandPrint"
    ''' <summary>
    ''' Character span for EM_FORMATRANGE; by Win32 convention a cpMax of -1 means up to the end of
    ''' the text.
    ''' </summary>
    Private Structure STRUCT_CHARRANGE
        Public cpMin As Integer
        Public cpMax As Integer
    End Structure

    ''' <summary>
    ''' Rectangle in twips, laid out as the Win32 RECT the control reads.
    ''' </summary>
    Private Structure STRUCT_RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    ''' <summary>
    ''' Mirrors the Win32 FORMATRANGE layout: rc is the area to fill with text, rcPage the whole
    ''' page, and chrg the characters to lay out.
    ''' </summary>
    Private Structure STRUCT_FORMATRANGE
        Public hdc As IntPtr
        Public hdcTarget As IntPtr
        Public rc As STRUCT_RECT
        Public rcPage As STRUCT_RECT
        Public chrg As STRUCT_CHARRANGE
    End Structure

    ''' <summary>
    ''' Rich edit messages are offsets from WM_USER; EM_SETMARGINS is a plain edit message, so it is
    ''' given as a bare value instead.
    ''' </summary>
    Private Const WM_USER As Integer = &H400&

    Private Const EM_FORMATRANGE As Integer = (WM_USER + 57)
    Private Const EM_GETCHARFORMAT As Integer = (WM_USER + 58)
    Private Const EM_SETCHARFORMAT As Integer = (WM_USER + 68)
    Private Const EM_SETMARGINS As Integer = 211
    Private Const EM_SETEVENTMASK As Integer = (WM_USER + 69)
    Private Const EM_GETPARAFORMAT As Integer = (WM_USER + 61)
    Private Const EM_SETPARAFORMAT As Integer = (WM_USER + 71)
    Private Const EM_SETTYPOGRAPHYOPTIONS As Integer = (WM_USER + 202)
    Private Const WM_SETREDRAW As Integer = &HB
    Private Const EC_LEFTMARGIN As Long = &H1
    Private Const EC_RIGHTMARGIN As Long = &H2
    Private Const TO_ADVANCEDTYPOGRAPHY As Integer = 1
    Private Const SCF_SELECTION As Integer = &H1
    Private Const SCF_WORD As Integer = &H2
    Private Const SCF_ALL As Integer = &H4
    ''' <summary>
    ''' CFM_ values are mask bits saying which attributes a call touches; the CFE_ values below are
    ''' the effect bits holding their settings.
    ''' </summary>
    Private Const CFM_SMALLCAPS As Long = &H40 ' (*)       
    Private Const CFM_ALLCAPS As Long = &H80 ' Displayed by 3.0       
    Private Const CFM_HIDDEN As Long = &H100 ' Hidden by 3.0 
    Private Const CFM_OUTLINE As Long = &H200      ' (*)       
    Private Const CFM_SHADOW As Long = &H400  ' (*)       
    Private Const CFM_EMBOSS As Long = &H800    ' (*)       
    Private Const CFM_IMPRINT As Long = &H1000   ' (*)       
    Private Const CFM_DISABLED As Long = &H2000
    Private Const CFM_REVISED As Long = &H4000
    Private Const CFM_BACKCOLOR As Long = &H4000000
    ''' <summary>
    ''' The automatic background flag uses the same bit as the background mask, so one constant
    ''' value serves both roles.
    ''' </summary>
    Private Const CFE_AUTOBACKCOLOR As Long = CFM_BACKCOLOR
    Private Const CFM_LCID As Long = &H2000000  ' Exchange only       
    Private Const CFM_UNDERLINETYPE As Long = &H800000  ' Many displayed by 3.0       
    Private Const CFM_WEIGHT As Long = &H400000
    Private Const CFM_SPACING As Long = &H200000    ' Displayed by 3.0      
    Private Const CFM_KERNING As Long = &H100000     ' (*)       
    Private Const CFM_STYLE As Long = &H80000        ' (*)       
    Private Const CFM_ANIMATION As Long = &H40000        ' (*)       
    Private Const CFM_REVAUTHOR As Long = &H8000
    Private Const CFM_BOLD As Long = &H1&
    Private Const CFM_ITALIC As Long = &H2&
    Private Const CFM_UNDERLINE As Long = &H4&
    Private Const CFM_STRIKEOUT As Long = &H8&
    Private Const CFM_PROTECTED As Long = &H10&
    Private Const CFM_LINK As Long = &H20&      ' Exchange only (2.0 was CFM_LINKPROTECTED)       
    ''' <summary>
    ''' As a hexadecimal literal this is the negative Integer -2147483648 widened to Long, so
    ''' callers mask it to 32 bits before converting to UInteger.
    ''' </summary>
    Private Const CFM_SIZE As Long = &H80000000
    Private Const CFM_COLOR As Long = &H40000000
    Private Const CFM_FACE As Long = &H20000000
    Private Const CFM_OFFSET As Long = &H10000000
    Private Const CFM_CHARSET As Long = &H8000000
    ''' <summary>
    ''' Subscript and superscript share one mask covering both effect bits, so setting either clears
    ''' the other.
    ''' </summary>
    Private Const CFM_SUBSCRIPT As Long = CFE_SUBSCRIPT Or CFE_SUPERSCRIPT
    Private Const CFM_SUPERSCRIPT As Long = CFM_SUBSCRIPT
    Private Const CFE_BOLD As Long = &H1&
    Private Const CFE_ITALIC As Long = &H2&
    Private Const CFE_UNDERLINE As Long = &H4&
    Private Const CFE_STRIKEOUT As Long = &H8&
    Private Const CFE_PROTECTED As Long = &H10&
    Private Const CFE_LINK As Long = &H20&
    Private Const CFE_AUTOCOLOR As Long = &H40000000
    Private Const CFE_SUBSCRIPT As Long = &H10000  ' Superscript and subscript are  
    Private Const CFE_SUPERSCRIPT As Long = &H20000  '  mutually exclusive			   

    Private Const PFM_ALIGNMENT As Integer = 8

    Private Const CFU_UNDERLINENONE As Byte = &H0
    Private Const CFU_UNDERLINE As Byte = &H1
    Private Const CFU_UNDERLINEWORD As Byte = &H2 ' (*) displayed as ordinary underline       
    Private Const CFU_UNDERLINEDOUBLE As Byte = &H3 ' (*) displayed as ordinary underline       
    Private Const CFU_UNDERLINEDOTTED As Byte = &H4
    Private Const CFU_UNDERLINEDASH As Byte = &H5
    Private Const CFU_UNDERLINEDASHDOT As Byte = &H6
    Private Const CFU_UNDERLINEDASHDOTDOT As Byte = &H7
    Private Const CFU_UNDERLINEWAVE As Byte = &H8
    Private Const CFU_UNDERLINETHICK As Byte = &H9
    Private Const CFU_UNDERLINEHAIRLINE As Byte = &HA ' (*) displayed as ordinary underline       

    ''' <summary>
    ''' Paragraph formatting layout with a fixed 32-entry tab array, matching the size the Win32
    ''' structure expects.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure PARAFORMAT
        Public cbSize As Integer
        Public dwMask As Integer
        Public wNumbering As Short
        Public wReserved As Short
        Public dxStartIndent As Integer
        Public dxRightIndent As Integer
        Public dxOffset As Integer
        Public wAlignment As Short
        Public cTabCount As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Public rgxTabs() As Integer
        Public dySpaceBefore As Integer
        Public dySpaceAfter As Integer
        Public dyLineSpacing As Integer
        Public sStyle As Short
        Public bLineSpacingRule As Byte
        Public bOutlineLevel As Byte
        Public wShadingWeight As Short
        Public wShadingStyle As Short
        Public wNumberingStart As Short
        Public wNumberingStyle As Short
        Public wNumberingTab As Short
        Public wBorderSpace As Short
        Public wBorderWidth As Short
        Public wBorders As Short
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_CHARFORMAT
        Public cbSize As Integer
        Public dwMask As UInteger
        Public dwEffects As UInteger
        Public yHeight As Integer
        Public yOffset As Integer
        Public crTextColor As Integer
        Public bCharSet As Byte
        Public bPitchAndFamily As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Public szFaceName As Char()
    End Structure


    ' CHARFORMAT version 2.0 extensions (used for asian language support)
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_CHARFORMAT2
        ' CHARFORMAT version 2.0 Information
        Public cbSize As Integer
        Public dwMask As Integer
        Public dwEffects As UInteger
        Public yHeight As Integer
        Public yOffset As Integer
        Public crTextColor As Integer
        Public bCharSet As Byte
        Public bPitchAndFamily As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Public szFaceName As Char()

        ' Extended CHARFORMAT version 2.0 stuff
        Public wWeight As Short
        Public sSpacing As Short
        Public crBackColor As Integer
        Public LCID As Integer
        Public dwReserved As UInteger
        Public sStyle As Short
        Public wKerning As Short
        Public bUnderlineType As Byte
        Public bAnimation As Byte
        Public bRevAuthor As Byte
    End Structure

    ''' <summary>
    ''' Sends synchronously to the control's window; reading Handle creates the window if it does
    ''' not exist yet.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(hWnd As IntPtr, msg As Int32, wParam As Int32, lParam As IntPtr) As Int32
    End Function

    ''' <summary>
    ''' Lays out, and when measureOnly is False draws, the characters charFrom to charTo on the page
    ''' being printed, returning the first character that did not fit; the next call starts from
    ''' that index. For example, if text of 5000 characters returns 1800 on page one, page two
    ''' passes charFrom = 1800.
    ''' </summary>
    Public Function FormatRange(ByVal measureOnly As Boolean, ByVal e As PrintPageEventArgs, ByVal charFrom As Integer, ByVal charTo As Integer, ByVal toppos As Integer) As Integer
        Dim cr As STRUCT_CHARRANGE
        cr.cpMin = charFrom
        cr.cpMax = charTo

        Dim fr As STRUCT_FORMATRANGE
        Dim hdc As IntPtr, hdcTarget As IntPtr

        Dim marginRect As STRUCT_RECT
        ' Only the page that starts at the first character uses toppos as its top edge, so the
        ' caller can place text lower on the first page; later pages start at the top margin.
        If charFrom = 0 Then
            marginRect.top = HundredthInchToTwips(toppos)
        Else
            marginRect.top = HundredthInchToTwips(e.MarginBounds.Top)
        End If
        marginRect.bottom = HundredthInchToTwips(e.MarginBounds.Bottom)
        marginRect.left = HundredthInchToTwips(e.MarginBounds.Left)
        marginRect.right = HundredthInchToTwips(e.MarginBounds.Right)

        Dim pageRect As STRUCT_RECT
        pageRect.top = HundredthInchToTwips(e.PageBounds.Top)
        pageRect.bottom = HundredthInchToTwips(e.PageBounds.Bottom)
        pageRect.left = HundredthInchToTwips(e.PageBounds.Left)
        pageRect.right = HundredthInchToTwips(e.PageBounds.Right)

        ' The printer device handle serves as both the render and the measure target, so layout
        ' matches the printer's metrics. The Graphics object cannot be used until ReleaseHdc
        ' below.
        hdc = e.Graphics.GetHdc()
        hdcTarget = hdc

        fr.chrg = cr
        fr.hdc = hdc
        fr.hdcTarget = hdcTarget
        fr.rc = marginRect
        fr.rcPage = pageRect

        Dim res As Integer
        Dim wpar As Integer
        ' EM_FORMATRANGE takes wParam 0 to measure only and nonzero to render.
        If measureOnly = True Then
            wpar = 0
        Else
            wpar = 1
        End If

        ' The structure is copied into unmanaged memory, since the control reads it through a
        ' pointer; it is freed once the synchronous send returns.
        Dim lres As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(fr))
        Marshal.StructureToPtr(fr, lres, False)

        res = SendMessage(Handle, EM_FORMATRANGE, wpar, lres)

        Marshal.FreeCoTaskMem(lres)

        e.Graphics.ReleaseHdc(hdc)
        Return res
    End Function

    ''' <summary>
    ''' One inch is 1440 twips, so a hundredth of an inch is 14.4 twips: a margin of 100 gives 1440.
    ''' </summary>
    Private Function HundredthInchToTwips(ByVal n As Integer) As Integer
        Return Convert.ToInt32((n * 14.4))
    End Function


    ''' <summary>
    ''' Sending EM_FORMATRANGE with a null lParam tells the control to release the layout data it
    ''' cached during the FormatRange calls.
    ''' </summary>
    Public Sub FormatRangeDone()
        Dim lParam As IntPtr = New IntPtr(0)
        SendMessage(Handle, EM_FORMATRANGE, 0, lParam)
    End Sub

    ''' <summary>
    ''' Only the face mask is set, so size, style and color of the selection stay as they are.
    ''' </summary>
    Public Function SetSelectionFont(ByVal face As String) As Boolean
        Dim cfm As New STRUCT_CHARFORMAT

        cfm.cbSize = Marshal.SizeOf(cfm)
        cfm.dwMask = Convert.ToUInt32(CFM_FACE)

        cfm.szFaceName = New Char(32) {}

        ' At most 31 characters are copied so the zero-filled array keeps a terminator; a longer
        ' face name is cut to its first 31 characters.
        face.CopyTo(0, cfm.szFaceName, 0, Math.Min(31, face.Length))

        Dim l As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cfm))
        Marshal.StructureToPtr(cfm, l, False)


        Dim res = SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, l)
        Marshal.FreeCoTaskMem(l)
        If res <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' size is in points and yHeight in twips at 20 per point, so 12 becomes 240.
    ''' </summary>
    Public Function SetSelectionSize(ByVal size As Integer) As Boolean
        Dim cfm As New STRUCT_CHARFORMAT
        cfm.cbSize = Marshal.SizeOf(cfm)
        cfm.dwMask = Convert.ToUInt32(CFM_SIZE And &HFFFFFFFFL)
        cfm.yHeight = size * 20

        Dim l As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cfm))
        Marshal.StructureToPtr(cfm, l, False)

        Dim res = SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, l)
        Marshal.FreeCoTaskMem(l)
        If res <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function SetSelectionBold(ByVal bold As Boolean) As Boolean
        If bold Then
            Return SetSelectionStyle(CFM_BOLD, CFE_BOLD)
        Else
            Return SetSelectionStyle(CFM_BOLD, 0)
        End If
    End Function

    Public Function SetSelectionItalic(ByVal italic As Boolean) As Boolean
        If italic Then
            Return SetSelectionStyle(CFM_ITALIC, CFE_ITALIC)
        Else
            Return SetSelectionStyle(CFM_ITALIC, 0)
        End If
    End Function

    Public Function SetSelectionUnderlined(ByVal underlined As Boolean) As Boolean
        If underlined Then
            Return SetSelectionStyle(CFM_UNDERLINE, CFE_UNDERLINE)
        Else
            Return SetSelectionStyle(CFM_UNDERLINE, 0)
        End If
    End Function

    ''' <summary>
    ''' Reads the background with CHARFORMAT2, the version that carries crBackColor, and converts
    ''' the COLORREF back to a Color.
    ''' </summary>
    Public Property SelectionBackColor() As Drawing.Color
        Get
            Dim bkColor As Integer

            Dim cf2 As New STRUCT_CHARFORMAT2
            cf2.cbSize = Marshal.SizeOf(cf2)
            Dim wpar As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cf2))
            Marshal.StructureToPtr(cf2, wpar, False)

            SendMessage(Handle, EM_GETCHARFORMAT, SCF_SELECTION, wpar)
            cf2 = CType(Marshal.PtrToStructure(wpar, GetType(STRUCT_CHARFORMAT2)), STRUCT_CHARFORMAT2)
            Marshal.FreeCoTaskMem(wpar)
            ' Empty where the selection's background is mixed or the automatic one.
            If (cf2.dwMask And CFM_BACKCOLOR) = 0 OrElse (cf2.dwEffects And CFE_AUTOBACKCOLOR) <> 0 Then
                Return Drawing.Color.Empty
            End If

            bkColor = cf2.crBackColor
            Return System.Drawing.ColorTranslator.FromWin32(bkColor)
        End Get
        Set(ByVal value As Drawing.Color)
            ' Only the background mask bit is set, so no other attribute of the selection changes.
            ' ToWin32 packs the color as 0x00BBGGRR, so red becomes 255.
            Dim cf2 As New STRUCT_CHARFORMAT2
            cf2.cbSize = Marshal.SizeOf(cf2)
            cf2.dwMask = CFM_BACKCOLOR
            cf2.crBackColor = ColorTranslator.ToWin32(value)
            Dim wpar As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cf2))
            Marshal.StructureToPtr(cf2, wpar, False)

            SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, wpar)
            Marshal.FreeCoTaskMem(wpar)
        End Set
    End Property

    ''' <summary>
    ''' Sets the left and right inner margins to the same pixel width, packed into one lParam by
    ''' MakeLParam.
    ''' </summary>
    Public Sub SetPadding(ByVal Size As Integer)
        SendMessage(Handle, EM_SETMARGINS, EC_LEFTMARGIN Or EC_RIGHTMARGIN, MakeLParam(Size, Size))
    End Sub

    ''' <summary>
    ''' The typography option belongs to the window, so it is set after the base class creates the
    ''' handle and again if the handle is recreated.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        MyBase.OnHandleCreated(e)
        SendMessage(Handle, EM_SETTYPOGRAPHYOPTIONS, TO_ADVANCEDTYPOGRAPHY, New IntPtr(TO_ADVANCEDTYPOGRAPHY))
    End Sub

    ''' <summary>
    ''' mask picks the attributes to change and effect gives their new values, so a mask bit with a
    ''' zero effect bit turns that attribute off. Returns True when the control reports success.
    ''' </summary>
    Private Function SetSelectionStyle(ByVal mask As Integer, ByVal effect As Integer) As Boolean
        Dim cf As New STRUCT_CHARFORMAT
        cf.cbSize = Marshal.SizeOf(cf)
        cf.dwMask = Convert.ToUInt32(mask)
        cf.dwEffects = Convert.ToUInt32(effect)

        Dim wpar As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cf))
        Marshal.StructureToPtr(cf, wpar, False)

        Dim res = SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, wpar)
        Marshal.FreeCoTaskMem(wpar)
        ' Where the message is not answered (Mono answers 0), bold, italic and underline are set
        ' through SelectionFont: their CFM_/CFE_ bits match FontStyle's.
        Dim styleBits As Integer = mask And (CFM_BOLD Or CFM_ITALIC Or CFM_UNDERLINE)
        If res = 0 AndAlso styleBits <> 0 AndAlso SelectionFont IsNot Nothing Then
            SelectionFont = New Font(SelectionFont, CType((SelectionFont.Style And Not styleBits) Or (effect And styleBits), FontStyle))
        End If
        If res <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Marks or unmarks the selection as a link; the result of the style call is ignored.
    ''' </summary>
    Public Sub SetSelectionLink(ByVal link As Boolean)
        If link Then
            SetSelectionStyle(CFM_LINK, CFE_LINK)
        Else
            SetSelectionStyle(CFM_LINK, 0)
        End If
    End Sub

    ''' <summary>
    ''' Packs two 16-bit values into one lParam, low word first: MakeLParam(10, 10) gives 655370.
    ''' </summary>
    Private Function MakeLParam(ByVal LoWord As Integer, ByVal HiWord As Integer) As IntPtr
        Return New IntPtr(HiWord << 16 Or (LoWord And &HFFFF))
    End Function

    ''' <summary>
    ''' updating counts nested BeginUpdate calls; oldEventMask keeps the notification mask from the
    ''' outermost call so EndUpdate can restore it.
    ''' </summary>
    Private updating As Integer = 0
    Private oldEventMask As Integer = 0

    Public Sub BeginUpdate()


        ' Inner calls only bump the counter, so oldEventMask is not overwritten with the zero mask
        ' set by the outer call.
        updating += 1
        If updating > 1 Then
            Return
        End If

        ' EM_SETEVENTMASK returns the previous mask, which is kept while a zero mask stops change
        ' notifications during the batch.
        oldEventMask = SendMessage(Handle, EM_SETEVENTMASK, 0, New IntPtr(0))

        SendMessage(Handle, WM_SETREDRAW, 0, New IntPtr(0))
    End Sub

    Public Sub EndUpdate()
        ' Redraw and notifications come back only when the counter returns to zero, in the reverse
        ' order of BeginUpdate.
        updating -= 1
        If updating > 0 Then
            Return
        End If

        SendMessage(Handle, WM_SETREDRAW, 1, New IntPtr(0))

        SendMessage(Handle, EM_SETEVENTMASK, 0, New IntPtr(oldEventMask))

    End Sub

    ''' <summary>
    ''' Sets the automatic background effect on the selection, so it takes the default background
    ''' instead of a fixed color; layout is suspended around the message.
    ''' </summary>
    Public Sub ClearBackColor()
        Dim hWnd As IntPtr = Handle

        Me.SuspendLayout()
        Dim cf2 As New STRUCT_CHARFORMAT2
        cf2.crBackColor = -1
        cf2.dwMask = CFM_BACKCOLOR
        cf2.dwEffects = Convert.ToUInt32(CFE_AUTOBACKCOLOR)
        cf2.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(cf2)
        Dim ptr As IntPtr = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(System.Runtime.InteropServices.Marshal.SizeOf(cf2))
        System.Runtime.InteropServices.Marshal.StructureToPtr(cf2, ptr, False)
        SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, ptr)
        System.Runtime.InteropServices.Marshal.FreeCoTaskMem(ptr)

        Me.ResumeLayout()
    End Sub

#End Region

End Class

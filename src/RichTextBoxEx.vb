' Extends the WinForms RichTextBox with rich edit features reached by sending Win32 messages
' through SendMessage: character formatting of the selection, margins, typography, batched updates
' and page-by-page printing. Each formatting call fills a sequential-layout struct, sets its
' cbSize, copies it into CoTaskMem, sends the message with that pointer and frees the block
' afterwards. To print, call FormatRange once per page, passing back the index it returns, then
' call FormatRangeDone. BeginUpdate and EndUpdate share a nesting counter and the saved event
' mask, so they must be called in pairs.
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Public Class RichTextBoxEx
    Inherits System.Windows.Forms.RichTextBox

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_CHARRANGE
        Public cpMin As Integer
        Public cpMax As Integer
    End Structure

    ''' <summary>
    ''' Mirrors the rich edit FORMATRANGE layout. Both rectangles are in twips, and chrg holds the
    ''' character span to lay out.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_FORMATRANGE
        Public hdc As IntPtr
        Public hdcTarget As IntPtr
        Public rc As STRUCT_RECT
        Public rcPage As STRUCT_RECT
        Public chrg As STRUCT_CHARRANGE
    End Structure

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

    ''' <summary>
    ''' cbSize is set to the marshalled size of this struct, so the control reads only these fields.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_CHARFORMAT
        Public cbSize As Int32
        Public dwMask As UInt32
        Public dwEffects As UInt32
        Public yHeight As Int32
        Public yOffset As Int32
        Public crTextColor As Int32
        Public bCharSet As Byte
        Public bPitchAndFamily As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Public szFaceName() As Char
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure STRUCT_CHARFORMAT2
        Public cbSize As Integer
        Public dwMask As Integer
        Public dwEffects As UInt32
        Public yHeight As Integer
        Public yOffset As Integer
        Public crTextColor As Integer
        Public bCharSet As Byte
        Public bPitchAndFamily As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Public szFaceName() As Char
        Public wWeight As Short
        Public sSpacing As Short
        Public crBackColor As Integer
        Public LCID As Integer
        Public dwReserved As UInt32
        Public sStyle As Short
        Public wKerning As Short
        Public bUnderlineType As Byte
        Public bAnimation As Byte
        Public bRevAuthor As Byte
    End Structure

    ''' <summary>
    ''' Message and flag values of the rich edit API. Masks (CFM_) say which attributes a call
    ''' touches, and effects (CFE_) give their on/off state.
    ''' </summary>
    Private Const WM_USER As Integer = &H400
    Private Const EM_FORMATRANGE As Integer = WM_USER + 57
    Private Const EM_GETCHARFORMAT As Integer = WM_USER + 58
    Private Const EM_SETCHARFORMAT As Integer = WM_USER + 68
    Private Const EM_SETMARGINS As Integer = &HD3
    Private Const EM_SETEVENTMASK As Integer = WM_USER + 49
    Private Const EM_GETPARAFORMAT As Integer = WM_USER + 61
    Private Const EM_SETPARAFORMAT As Integer = WM_USER + 71
    Private Const EM_SETTYPOGRAPHYOPTIONS As Integer = WM_USER + 202
    Private Const WM_SETREDRAW As Integer = &HB
    Private Const EC_LEFTMARGIN As Long = &H1
    Private Const EC_RIGHTMARGIN As Long = &H2
    Private Const TO_ADVANCEDTYPOGRAPHY As Int32 = 1
    Private Const SCF_SELECTION As Integer = &H1
    Private Const SCF_WORD As Integer = &H2
    Private Const SCF_ALL As Integer = &H4
    Private Const CFM_SMALLCAPS As Long = &H40
    Private Const CFM_ALLCAPS As Long = &H80
    Private Const CFM_HIDDEN As Long = &H100
    Private Const CFM_OUTLINE As Long = &H200
    Private Const CFM_SHADOW As Long = &H400
    Private Const CFM_EMBOSS As Long = &H800
    Private Const CFM_IMPRINT As Long = &H1000
    Private Const CFM_DISABLED As Long = &H2000
    Private Const CFM_REVISED As Long = &H4000
    Private Const CFM_BACKCOLOR As Long = &H4000000
    ''' <summary>
    ''' The automatic-background effect uses the same bit as the back-colour mask, but it is tested
    ''' in dwEffects rather than dwMask.
    ''' </summary>
    Private Const CFE_AUTOBACKCOLOR As Long = CFM_BACKCOLOR
    Private Const CFM_LCID As Long = &H2000000
    Private Const CFM_UNDERLINETYPE As Long = &H800000
    Private Const CFM_WEIGHT As Long = &H400000
    Private Const CFM_SPACING As Long = &H200000
    Private Const CFM_KERNING As Long = &H100000
    Private Const CFM_STYLE As Long = &H80000
    Private Const CFM_ANIMATION As Long = &H40000
    Private Const CFM_REVAUTHOR As Long = &H8000
    Private Const CFM_BOLD As Long = &H1
    Private Const CFM_ITALIC As Long = &H2
    Private Const CFM_UNDERLINE As Long = &H4
    Private Const CFM_STRIKEOUT As Long = &H8
    Private Const CFM_PROTECTED As Long = &H10
    Private Const CFM_LINK As Long = &H20
    Private Const CFM_SIZE As Long = &H80000000
    Private Const CFM_COLOR As Long = &H40000000
    Private Const CFM_FACE As Long = &H20000000
    Private Const CFM_OFFSET As Long = &H10000000
    Private Const CFM_CHARSET As Long = &H8000000
    ''' <summary>
    ''' A single mask covers both effect bits, so one call can set or clear subscript and
    ''' superscript together.
    ''' </summary>
    Private Const CFM_SUBSCRIPT As Long = CFE_SUBSCRIPT Or CFE_SUPERSCRIPT
    Private Const CFM_SUPERSCRIPT As Long = CFM_SUBSCRIPT

    Private Const PFM_ALIGNMENT As Integer = &H8

    Private Const CFE_BOLD As Long = &H1
    Private Const CFE_ITALIC As Long = &H2
    Private Const CFE_UNDERLINE As Long = &H4
    Private Const CFE_STRIKEOUT As Long = &H8
    Private Const CFE_PROTECTED As Long = &H10
    Private Const CFE_LINK As Long = &H20
    Private Const CFE_AUTOCOLOR As Long = &H40000000
    Private Const CFE_SUBSCRIPT As Long = &H10000
    Private Const CFE_SUPERSCRIPT As Long = &H20000

    Private Const CFU_UNDERLINENONE As Byte = &H0
    Private Const CFU_UNDERLINE As Byte = &H1
    Private Const CFU_UNDERLINEWORD As Byte = &H2
    Private Const CFU_UNDERLINEDOUBLE As Byte = &H3
    Private Const CFU_UNDERLINEDOTTED As Byte = &H4
    Private Const CFU_UNDERLINEDASH As Byte = &H5
    Private Const CFU_UNDERLINEDASHDOT As Byte = &H6
    Private Const CFU_UNDERLINEDASHDOTDOT As Byte = &H7
    Private Const CFU_UNDERLINEWAVE As Byte = &H8
    Private Const CFU_UNDERLINETHICK As Byte = &H9
    Private Const CFU_UNDERLINEHAIRLINE As Byte = &HA

    <DllImport("User32.dll")> _
    Private Shared Overloads Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Nesting depth of BeginUpdate calls. Only the outermost pair touches the control.
    ''' </summary>
    Private updating As Integer = 0
    ''' <summary>
    ''' Event mask returned by the outermost BeginUpdate, restored by the matching EndUpdate.
    ''' </summary>
    Private oldEventMask As Integer = 0


    ''' <summary>
    ''' Lays out one page of text on the printer's device context, from charFrom to charTo (-1 means
    ''' to the end). Returns the index of the first character that did not fit, so the caller passes
    ''' it as charFrom for the next page. Where EM_FORMATRANGE makes no progress (Mono answers
    ''' SendMessage with 0), the range's plain text is laid out line under line in the control's
    ''' Font with System.Drawing instead, within the same margins.
    ''' </summary>
    Public Function FormatRange(ByVal measureOnly As Boolean, ByVal e As PrintPageEventArgs, ByVal charFrom As Integer, ByVal charTo As Integer, ByVal toppos As Integer) As Integer

        ' Specify which characters to print
        Dim cr As New STRUCT_CHARRANGE
        cr.cpMin = charFrom
        cr.cpMax = charTo

        ' Specify the area inside page margins
        Dim rc As STRUCT_RECT
        ' Only the first page starts at the caller's toppos (hundredths of an inch). Later pages
        ' start at the top margin.
        If charFrom = 0 Then
            rc.top = HundredthInchToTwips(toppos)
        Else
            rc.top = HundredthInchToTwips(e.MarginBounds.Top)
        End If
        rc.bottom = HundredthInchToTwips(e.MarginBounds.Bottom)
        rc.left = HundredthInchToTwips(e.MarginBounds.Left)
        rc.right = HundredthInchToTwips(e.MarginBounds.Right)

        ' Specify the page area
        Dim rcPage As STRUCT_RECT
        rcPage.top = HundredthInchToTwips(e.PageBounds.Top)
        rcPage.bottom = HundredthInchToTwips(e.PageBounds.Bottom)
        rcPage.left = HundredthInchToTwips(e.PageBounds.Left)
        rcPage.right = HundredthInchToTwips(e.PageBounds.Right)

        ' Get device context of output device
        Dim hdc As IntPtr
        hdc = e.Graphics.GetHdc()

        ' Fill in the FORMATRANGE structure
        Dim fr As STRUCT_FORMATRANGE
        fr.chrg = cr
        fr.hdc = hdc
        ' Layout is measured and rendered on the same printer DC, so line breaks match what
        ' prints.
        fr.hdcTarget = hdc
        fr.rc = rc
        fr.rcPage = rcPage

        ' Non-zero wParam means render, zero means measure
        Dim wpar As Integer
        If measureOnly Then
            wpar = 0
        Else
            wpar = 1
        End If

        ' Allocate memory for the FORMATRANGE struct and
        ' copy the contents of our struct to this memory
        Dim lpar As IntPtr
        ' The block is freshly allocated, so StructureToPtr is told there is no old content to
        ' release.
        lpar = Marshal.AllocCoTaskMem(Marshal.SizeOf(fr))
        Marshal.StructureToPtr(fr, lpar, False)

        ' Send the rendered data for printing 
        Dim res As Integer = 0
        ' On success the result is the index of the first character that did not fit on the page.
        res = SendMessage(Handle, EM_FORMATRANGE, wpar, lpar)

        ' Free the block of memory allocated
        Marshal.FreeCoTaskMem(lpar)

        ' Release the device context
        e.Graphics.ReleaseHdc(hdc)

        ' The HDC was released just before this point because Graphics cannot draw with GDI+ while
        ' the handle is held. A result no larger than charFrom means no progress, which is what
        ' triggers this fallback.
        If res <= charFrom Then
            Dim plain As String = Text
            ' A negative or too large charTo means the end of the text.
            Dim last As Integer = If(charTo < 0 OrElse charTo > plain.Length, plain.Length, charTo)
            Dim lineHeight As Single = Font.GetHeight(e.Graphics)
            ' Converts back to hundredths of an inch. For example, a toppos of 75 became 1080
            ' twips, and 1080 / 14.4 gives 75 again.
            Dim y As Single = CSng(rc.top / 14.4) ' the top worked out above, back from twips
            res = charFrom
            Using brush As New SolidBrush(ForeColor)
                ' Stops before a line would cross the bottom margin. The returned res then marks
                ' where the next page resumes.
                Do While res < last AndAlso y + lineHeight <= e.MarginBounds.Bottom
                    ' A line ends at a line break, or at the last space (else character) that fits
                    ' between the margins.
                    Dim lineEnd As Integer = plain.IndexOf(ControlChars.Lf, res, last - res)
                    If lineEnd < 0 Then lineEnd = last
                    ' Shrinks the line while it is wider than the margins and longer than one
                    ' character. The search looks for a space strictly after res and breaks there;
                    ' if there is none it drops one character. For "hello world" that is too wide,
                    ' lineEnd moves to 5 and "hello" is drawn. Every line keeps at least one
                    ' character, so the loop always advances.
                    Do While lineEnd > res + 1 AndAlso e.Graphics.MeasureString(plain.Substring(res, lineEnd - res), Font).Width > e.MarginBounds.Width
                        Dim space As Integer = plain.LastIndexOf(" "c, lineEnd - 1, lineEnd - res - 1)
                        lineEnd = If(space > res, space, lineEnd - 1)
                    Loop
                    ' In measure-only mode nothing is drawn but res still advances, so the caller
                    ' can count pages.
                    If Not measureOnly Then e.Graphics.DrawString(plain.Substring(res, lineEnd - res), Font, brush, e.MarginBounds.Left, y)
                    res = lineEnd
                    ' Skips the line break or space the line was cut at, so the next line does not
                    ' start with it.
                    If res < last AndAlso (plain(res) = ControlChars.Lf OrElse plain(res) = " "c) Then res += 1
                    y += lineHeight
                Loop
            End Using
        End If

        Return res
    End Function

    ''' <summary>
    ''' Margin and page bounds arrive in hundredths of an inch. For example, 50 becomes 720 twips
    ''' and 100 becomes 1440.
    ''' </summary>
    Private Function HundredthInchToTwips(ByVal n As Integer) As Integer
        Return Convert.ToInt32(n * 14.4)
        ' 1 inch = 1440 twips
        ' 1 inch = 100 hundredth inch
        ' 1 hundredth inch = 14.4 twips
    End Function


    ''' <summary>
    ''' EM_FORMATRANGE with a null lParam tells the control to free the formatting information it
    ''' cached while printing. Call this after the last page.
    ''' </summary>
    Public Sub FormatRangeDone()
        Dim lpar As New IntPtr(0)
        SendMessage(Handle, EM_FORMATRANGE, 0, lpar)
    End Sub

    Public Function SetSelectionFont(ByVal face As String) As Boolean
        Dim cf As New STRUCT_CHARFORMAT
        cf.cbSize = Marshal.SizeOf(cf)
        ' Only the face bit is in the mask, so size, style and colour of the selection stay as
        ' they are.
        cf.dwMask = Convert.ToUInt32(CFM_FACE)
        cf.szFaceName = New Char(32) {}
        ' Copies at most 31 characters, leaving room for the terminating null in the 32-character
        ' field.
        face.CopyTo(0, cf.szFaceName, 0, Math.Min(31, face.Length))
        Dim wpar As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cf))
        Marshal.StructureToPtr(cf, wpar, False)
        Dim res As Integer = SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, wpar)
        Marshal.FreeCoTaskMem(wpar)
        If res <> 0 Then
            Return True
        End If
        Return False
    End Function

    Public Function SetSelectionSize(ByVal size As Integer) As Boolean
        Dim cf As New STRUCT_CHARFORMAT
        cf.cbSize = Marshal.SizeOf(cf)
        ' The Long holding &H80000000 is negative, and Convert.ToUInt32 would throw on it. Masking
        ' with &HFFFFFFFFL yields the positive value 2147483648, which fits.
        cf.dwMask = Convert.ToUInt32(CFM_SIZE And &HFFFFFFFFL)
        ' yHeight is in twips, at 20 per point, so a size of 12 becomes 240.
        cf.yHeight = (size * 20)
        Dim wpar As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(cf))
        Marshal.StructureToPtr(cf, wpar, False)
        Dim res As Integer = SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, wpar)
        Marshal.FreeCoTaskMem(wpar)
        If res <> 0 Then
            Return True
        End If
        Return False
    End Function

#Region "Bold Italic Underlined"

    Public Function SetSelectionBold(ByVal bold As Boolean) As Boolean

        ' The mask picks the attribute, and an effect of 0 clears it, so passing False removes
        ' bold from the whole selection. The italic, underline and link setters below follow the
        ' same pattern.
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

    Public Property SelectionBackColor() As Color
        Get
            Dim format As New STRUCT_CHARFORMAT2
            format = New STRUCT_CHARFORMAT2()
            Dim wpar As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(format))
            ' cbSize must be set before the struct is copied out, because the control reads it to
            ' know which format version is being requested.
            format.cbSize = Marshal.SizeOf(format)
            Marshal.StructureToPtr(format, wpar, False)
            SendMessage(Handle, EM_GETCHARFORMAT, SCF_SELECTION, wpar)
            format = CType(Marshal.PtrToStructure(wpar, GetType(STRUCT_CHARFORMAT2)), STRUCT_CHARFORMAT2)
            Marshal.FreeCoTaskMem(wpar)
            ' EM_GETCHARFORMAT clears a mask bit when that attribute differs across the selection.
            ' A mixed highlight therefore reads as Color.Empty, not as one of its colours, and so
            ' does the automatic background.
            If (format.dwMask And CFM_BACKCOLOR) = 0 OrElse (format.dwEffects And CFE_AUTOBACKCOLOR) <> 0 Then
                Return System.Drawing.Color.Empty
            Else
                Dim argb As Integer = format.crBackColor
                Return ColorTranslator.FromWin32(argb)
            End If
        End Get
        Set(ByVal value As Color)
            Dim format As New STRUCT_CHARFORMAT2
            format = New STRUCT_CHARFORMAT2()
            format.cbSize = Marshal.SizeOf(format)
            ' Only the back-colour bit is sent, with dwEffects left at 0, which also switches off
            ' the automatic background. ToWin32 drops alpha and packs 0x00BBGGRR, so yellow
            ' becomes &H0000FFFF.
            format.dwMask = CFM_BACKCOLOR
            Dim argb As Integer
            argb = ColorTranslator.ToWin32(value)
            format.crBackColor = argb
            Dim wpar As IntPtr
            wpar = Marshal.AllocCoTaskMem(Marshal.SizeOf(format))
            Marshal.StructureToPtr(format, wpar, False)
            Dim res As Integer = SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, wpar)
            Marshal.FreeCoTaskMem(wpar)
        End Set
    End Property


    Public Sub SetPadding(ByVal Size As Integer)
        ' The low word of lParam is the left margin and the high word the right one. A Size of 5
        ' sends &H00050005.
        SendMessage(Handle, EM_SETMARGINS, EC_LEFTMARGIN Or EC_RIGHTMARGIN, MakeLParam(Size, Size))
    End Sub


    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)

        ' Handles can be recreated, so the option is applied each time a handle is created. The
        ' wParam carries the options and the lParam the mask of options to change.
        SendMessage(Handle, EM_SETTYPOGRAPHYOPTIONS, TO_ADVANCEDTYPOGRAPHY, New IntPtr(TO_ADVANCEDTYPOGRAPHY))
    End Sub


    ''' <summary>
    ''' Shared by the bold, italic, underline and link setters. It applies the given mask and effect
    ''' bits to the current selection only.
    ''' </summary>
    Private Function SetSelectionStyle(ByVal mask As Integer, ByVal effect As Integer) As Boolean

        ' Create a new STRUCT_CHARFORMAT and formt it
        Dim cf As New STRUCT_CHARFORMAT
        cf.cbSize = Marshal.SizeOf(cf)
        cf.dwMask = Convert.ToUInt32(mask)
        cf.dwEffects = Convert.ToUInt32(effect)

        ' Copy the contents of this struct
        'to the wParam pointer to send with EM_SETCHARFORMAT
        'Needs a block of memory allocated to wParam pointer
        Dim wpar As IntPtr
        wpar = Marshal.AllocCoTaskMem(Marshal.SizeOf(cf))
        Marshal.StructureToPtr(cf, wpar, False)

        Dim res As Integer = SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, wpar)
        Marshal.FreeCoTaskMem(wpar)

        ' 1 = success, 0 = fail
        If res <> 0 Then
            Return True
        End If
        Return False
    End Function

    Public Sub SetSelectionLink(ByVal link As Boolean)

        If link Then
            SetSelectionStyle(CFM_LINK, CFE_LINK)
        Else
            SetSelectionStyle(CFM_LINK, 0)
        End If

    End Sub

#End Region

    Private Function MakeLParam(ByVal LoWord As Integer, ByVal HiWord As Integer) As IntPtr
        ' LoWord is masked to 16 bits, so a negative value cannot spill into the high word. For
        ' example, MakeLParam(-1, 0) gives &HFFFF.
        Return New IntPtr((HiWord << 16) Or (LoWord And &HFFFF))
    End Function


    Public Sub BeginUpdate()
        updating += 1
        '// Do not let any Painting happen.
        If updating > 1 Then Return
        '// Do not let any Layout events. This is low level Win32 stuff.
        oldEventMask = SendMessage(Handle, EM_SETEVENTMASK, 0, New IntPtr(0))
        '// Pause painting
        SendMessage(Handle, WM_SETREDRAW, 0, New IntPtr(0))
    End Sub


    Public Sub EndUpdate()
        updating -= 1
        ' Painting and events resume only when the last nested EndUpdate brings the counter back
        ' to 0.
        If updating > 0 Then Return
        ' // Allow painting
        SendMessage(Handle, WM_SETREDRAW, 1, New IntPtr(0))
        ' // Allow Win32 Events
        SendMessage(Handle, EM_SETEVENTMASK, 0, New IntPtr(oldEventMask))
    End Sub


    Public Sub ClearBackColor()
        Dim hwnd As IntPtr = Handle
        SuspendLayout()
        Dim fmt As New STRUCT_CHARFORMAT2
        ' With CFE_AUTOBACKCOLOR set the selection returns to the automatic background. The
        ' SelectionBackColor getter reads that state as Color.Empty.
        fmt.crBackColor = -1
        fmt.dwMask = CFM_BACKCOLOR
        fmt.dwEffects = Convert.ToUInt32(CFE_AUTOBACKCOLOR)
        fmt.cbSize = Marshal.SizeOf(fmt)
        Dim wpar As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(fmt))
        Marshal.StructureToPtr(fmt, wpar, False)
        ' SCF_SELECTION limits the change to the current selection. Select the whole text first to
        ' clear it everywhere.
        SendMessage(Handle, EM_SETCHARFORMAT, SCF_SELECTION, wpar)
        Marshal.FreeCoTaskMem(wpar)
        ResumeLayout()
    End Sub


End Class

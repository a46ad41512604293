' Builds a mail-in order form. Radio buttons switch the card fields on or off and pick which price
' text goes into Label24, and a check box copies the billing address into the shipping fields and
' locks them. The print button asks for a printer and prints the entered values through the
' PrintPage handler, which reads the form's controls directly and draws everything on one page.
' The text boxes share select-all-on-entry handlers and one edit context menu that the constructor
' attaches to each of them.
Imports System.Drawing.Printing

Public Class OrderForm

    ''' <summary>
    ''' Runs whenever this button's checked state changes, either way, and enables the card labels
    ''' and inputs whatever the new state is.
    ''' </summary>
    Private Sub rbCreditCard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCreditCard.CheckedChanged
        Label10.Enabled = True
        Label19.Enabled = True
        Label20.Enabled = True
        Label21.Enabled = True
        txtCardName.Enabled = True
        txtCardNumber.Enabled = True
        cbCardType.Enabled = True
        cbExpMonth.Enabled = True
        cbExpYear.Enabled = True

    End Sub

    ''' <summary>
    ''' Disables the same card controls that rbCreditCard_CheckedChanged enables, so card details
    ''' cannot be edited while this payment type is in effect.
    ''' </summary>
    Private Sub rbCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCheck.CheckedChanged
        Label10.Enabled = False
        Label19.Enabled = False
        Label20.Enabled = False
        Label21.Enabled = False
        txtCardName.Enabled = False
        txtCardNumber.Enabled = False
        cbCardType.Enabled = False
        cbExpMonth.Enabled = False
        cbExpYear.Enabled = False

    End Sub

    ''' <summary>
    ''' Printing starts only when the user confirms the printer dialog; cancelling prints nothing
    ''' and leaves the form open.
    ''' </summary>
    Private Sub btnPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintForm.Click
        Dim pdia As New PrintDialog
        If pdia.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Copies the chosen printer into the print document so that Print() uses it and not
            ' the default printer.
            PrintForm.PrinterSettings = pdia.PrinterSettings
            PrintForm.Print()
            ' Setting DialogResult closes the form when it was opened modally and reports OK to
            ' the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Draws the whole order on one page from top to bottom. currentPosY holds the next free
    ''' vertical position and each block advances it by its measured height plus a 24-unit gap, so
    ''' blocks never overlap. It starts at 20, not at the top margin, while horizontal positions
    ''' start at the left margin.
    ''' </summary>
    Private Sub PrintForm_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintForm.PrintPage
        Dim currentPosY As Integer = 20
        Dim txt As String = ""
        Dim ARect As Rectangle = e.MarginBounds
        Dim fCaption As New Font("Tahoma", 16, FontStyle.Bold, GraphicsUnit.Point)
        Dim fText As New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Point)
        Dim fSmall As New Font("Tahoma", 12, FontStyle.Bold, GraphicsUnit.Point)
        ' Header picture is scaled so it is 48 units tall.
        Dim imgClear As Image = My.Resources.Treatment_Completed
        Dim gr As Graphics = e.Graphics
        Dim paymentType As String = "Credit Card"
        ' Drives only the payment caption; the card block further down is tested separately
        ' against rbCreditCard.
        If (rbCheck.Checked = True) Then
            paymentType = "Check or Money Order"
        End If

        Dim siz As SizeF = gr.MeasureString("GalsaLia!™ Order Form", fCaption)
        ' Width keeps the aspect ratio at a height of 48: a 96x64 image gives 96/64*48 = 72 units
        ' wide.
        gr.DrawImage(imgClear, ARect.Left, currentPosY, CInt(imgClear.Width / imgClear.Height * 48), 48)
        ' Title begins 10 units right of the picture and is centred on it vertically: a title 26
        ' units high is drawn 11 units below currentPosY.
        gr.DrawString("GalsaLia!™ Order Form", fCaption, Brushes.Black, ARect.Left + CInt(imgClear.Width / imgClear.Height * 48) + 10, currentPosY + (48 - siz.Height) / 2)

        ' Rule sits 10 units below the 48-unit header, and the 68-unit advance leaves another 10
        ' below the rule.
        gr.DrawLine(Pens.Black, ARect.Left, currentPosY + 58, ARect.Right, currentPosY + 58)
        currentPosY += 68

        siz = gr.MeasureString("Billing Address", fSmall)
        gr.DrawString("Billing Address", fSmall, Brushes.Black, ARect.Left, currentPosY)
        ' currentPosY is an Integer, so the fractional measured height is rounded when it is
        ' added.
        currentPosY += siz.Height + 24


        ' Each field sits on its own line with its caption, and blank fields still print their
        ' caption; the trailing line break adds an empty line to the measured height.
        txt = "E-mail:  " + txtEmail.Text + vbCrLf + _
            "Name:  " + txtBName.Text + vbCrLf + _
            "Address 1:  " + txtBAddress1.Text + vbCrLf + _
            "Address 2:  " + txtBAddress2.Text + vbCrLf + _
            "City:  " + txtBCity.Text + vbCrLf + _
            "State:  " + txtBState.Text + vbCrLf + _
            "Zip:  " + txtBZip.Text + vbCrLf + _
            "Country:  " + txtBCountry.Text + vbCrLf + _
            "Phone:  " + txtBPhone.Text + vbCrLf

        siz = gr.MeasureString(txt, fText)
        gr.DrawString(txt, fText, Brushes.Black, ARect.Left, currentPosY)
        currentPosY += siz.Height + 24

        siz = gr.MeasureString("Shipping Address", fSmall)
        gr.DrawString("Shipping Address", fSmall, Brushes.Black, ARect.Left, currentPosY)
        currentPosY += siz.Height + 24

        ' Reads the shipping boxes even when they are disabled, so a copied billing address prints
        ' here as well.
        txt = "Name:  " + txtSName.Text + vbCrLf + _
            "Address 1:  " + txtSAddress1.Text + vbCrLf + _
            "Address 2:  " + txtSAddress2.Text + vbCrLf + _
            "City:  " + txtSCity.Text + vbCrLf + _
            "State:  " + txtSState.Text + vbCrLf + _
            "Zip:  " + txtSZip.Text + vbCrLf + _
            "Country:  " + txtSCountry.Text + vbCrLf + _
            "Phone:  " + txtSPhone.Text + vbCrLf

        siz = gr.MeasureString(txt, fText)
        gr.DrawString(txt, fText, Brushes.Black, ARect.Left, currentPosY)
        currentPosY += siz.Height + 24


        siz = gr.MeasureString("Payment Information:  " + paymentType, fSmall)
        gr.DrawString("Payment Information:  " + paymentType, fSmall, Brushes.Black, ARect.Left, currentPosY)
        currentPosY += siz.Height + 24

        ' Card details are printed only for the credit card option; a check or money order order
        ' shows the caption alone.
        If (rbCreditCard.Checked = True) Then
            txt = "Name on Card:  " + txtCardName.Text + vbCrLf + _
                "Card Type:  " + cbCardType.Text + vbCrLf + _
                "Card Number:  " + txtCardNumber.Text + vbCrLf + _
                "Expiration:  " + cbExpMonth.Text + "/" + cbExpYear.Text + vbCrLf

            siz = gr.MeasureString(txt, fText)
            gr.DrawString(txt, fText, Brushes.Black, ARect.Left, currentPosY)
            currentPosY += siz.Height + 24
        End If

        ' Captions take four lines (Subtotal, Shipping and Handling, a blank line, Total) to line
        ' up with the four lines of Label24.Text set by RadioButton1 or RadioButton2.
        txt = "Subtotal:" + vbCrLf + "Shipping and Handling:" + vbCrLf + vbCrLf + "Total:"
        siz = gr.MeasureString(txt, fText)
        gr.DrawString(txt, fText, Brushes.Black, ARect.Left, currentPosY)
        txt = Label24.Text
        Dim siz2 As SizeF = gr.MeasureString(txt, fText)
        ' Amounts are drawn as a second column 10 units right of the widest caption, at the same
        ' height, so each amount lands beside its caption.
        gr.DrawString(txt, fText, Brushes.Black, ARect.Left + siz.Width + 10, currentPosY)
        ' Advances by the caption block's height only; both columns have the same number of lines.
        currentPosY += siz.Height + 24

        ' Fixed postal block that ends the page; the user's input plays no part in it.
        txt = "Please mail this form and payment to:" + vbCrLf + vbCrLf + _
        "Example Vendor Ltd." + vbCrLf + "www.sample-vendor.example" + vbCrLf + _
            "Attn: GalsaLia!™ Registration" + vbCrLf + "PO Box 1234" + vbCrLf + "Springfield, ST  00000" + vbCrLf + "USA"

        siz = gr.MeasureString(txt, fText)
        gr.DrawString(txt, fText, Brushes.Black, ARect.Left, currentPosY)
        currentPosY += siz.Height + 24

        ' Fonts and the image are created on every PrintPage call and released here once drawing
        ' is done.
        fCaption.Dispose()
        fText.Dispose()
        fSmall.Dispose()
        imgClear.Dispose()

        ' Everything above fits one call, so printing stops after a single page.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Copies the billing values once, at the moment the box is checked; later edits to the billing
    ''' fields are not carried over. Unchecking re-enables the shipping fields but keeps whatever
    ''' text they hold.
    ''' </summary>
    Private Sub chkSameAddress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSameAddress.CheckedChanged
        If (chkSameAddress.Checked = True) Then
            ' copy billing address to shipping address
            txtSName.Text = txtBName.Text
            txtSAddress1.Text = txtBAddress1.Text
            txtSAddress2.Text = txtBAddress2.Text
            txtSCity.Text = txtBCity.Text
            txtSState.Text = txtBState.Text
            txtSZip.Text = txtBZip.Text
            txtSCountry.Text = txtBCountry.Text
            txtSPhone.Text = txtBPhone.Text

            ' Disabled fields stop the user from changing the copied address, and the matching
            ' labels are greyed with them.
            txtSPhone.Enabled = False
            txtSCountry.Enabled = False
            txtSZip.Enabled = False
            txtSState.Enabled = False
            txtSCity.Enabled = False
            txtSAddress2.Enabled = False
            txtSAddress1.Enabled = False
            txtSName.Enabled = False
            Label11.Enabled = False
            Label12.Enabled = False
            Label13.Enabled = False
            Label14.Enabled = False
            Label15.Enabled = False
            Label16.Enabled = False
            Label17.Enabled = False
            Label18.Enabled = False

        Else
            txtSPhone.Enabled = True
            txtSCountry.Enabled = True
            txtSZip.Enabled = True
            txtSState.Enabled = True
            txtSCity.Enabled = True
            txtSAddress2.Enabled = True
            txtSAddress1.Enabled = True
            txtSName.Enabled = True
            Label11.Enabled = True
            Label12.Enabled = True
            Label13.Enabled = True
            Label14.Enabled = True
            Label15.Enabled = True
            Label16.Enabled = True
            Label17.Enabled = True
            Label18.Enabled = True
        End If

    End Sub

#Region "Textbox events and edit context menu"
    ''' <summary>
    ''' Clicking into a box would move the caret and undo the selection made in TextBox_Enter. The
    ''' "enter" tag lets the first click after entry select everything again, and clearing it lets
    ''' later clicks place the caret normally. Tag must not be Nothing when this runs.
    ''' </summary>
    Private Sub TextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Click, txtBCity.Click, txtBName.Click, txtBState.Click, txtBZip.Click, txtBCountry.Click, txtBAddress1.Click, txtBAddress2.Click, txtSCity.Click, txtSName.Click, txtSState.Click, txtSZip.Click, txtSCountry.Click, txtSAddress1.Click, txtSAddress2.Click, txtBPhone.Click, txtSPhone.Click, txtCardName.Click, txtCardNumber.Click
        If (sender IsNot Nothing) Then
            Dim tb As TextBox = CType(sender, TextBox)
            If (tb.Tag.ToString() = "enter") Then
                tb.SelectAll()
                tb.Tag = ""
            End If
        End If
    End Sub


    ''' <summary>
    ''' Marks the box as freshly entered so that TextBox_Click re-selects on the first click.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Enter, txtBCity.Enter, txtBName.Enter, txtBState.Enter, txtBZip.Enter, txtBCountry.Enter, txtBAddress1.Enter, txtBAddress2.Enter, txtSCity.Enter, txtSName.Enter, txtSState.Enter, txtSZip.Enter, txtSCountry.Enter, txtSAddress1.Enter, txtSAddress2.Enter, txtBPhone.Enter, txtSPhone.Enter, txtCardName.Enter, txtCardNumber.Enter
        If (sender IsNot Nothing) Then
            Dim tb As TextBox = CType(sender, TextBox)
            tb.SelectAll()
            tb.Tag = "enter"
        End If
    End Sub

    ''' <summary>
    ''' Selects all again whenever the box gets focus, including focus that arrives without an Enter
    ''' event.
    ''' </summary>
    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.GotFocus, txtBCity.GotFocus, txtBName.GotFocus, txtBState.GotFocus, txtBZip.GotFocus, txtBCountry.GotFocus, txtBAddress1.GotFocus, txtBAddress2.GotFocus, txtSCity.GotFocus, txtSName.GotFocus, txtSState.GotFocus, txtSZip.GotFocus, txtSCountry.GotFocus, txtSAddress1.GotFocus, txtSAddress2.GotFocus, txtBPhone.GotFocus, txtSPhone.GotFocus, txtCardName.GotFocus, txtCardNumber.GotFocus
        If (sender IsNot Nothing) Then
            Dim tb As TextBox = CType(sender, TextBox)
            tb.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clears the mark so that a box the user has left does not keep the first-click select-all.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Leave, txtBCity.Leave, txtBName.Leave, txtBState.Leave, txtBZip.Leave, txtBCountry.Leave, txtBAddress1.Leave, txtBAddress2.Leave, txtSCity.Leave, txtSName.Leave, txtSState.Leave, txtSZip.Leave, txtSCountry.Leave, txtSAddress1.Leave, txtSAddress2.Leave, txtBPhone.Leave, txtSPhone.Leave, txtCardName.Leave, txtCardNumber.Leave
        If (sender IsNot Nothing) Then
            Dim tb As TextBox = CType(sender, TextBox)
            tb.Tag = ""
        End If
    End Sub

    ''' <summary>
    ''' One shared menu serves every text box; SourceControl names the box that was right-clicked,
    ''' and items are enabled from that box's current state.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim menu As ContextMenu = CType(sender, ContextMenu)
        Dim textBox As TextBox = CType(menu.SourceControl(), TextBox)

        miUndo.Enabled = textBox.CanUndo

        miPaste.Enabled = Clipboard.ContainsText

        ' Cut, Copy and Delete all act on the selection, so each needs at least one selected
        ' character.
        miCut.Enabled = (textBox.SelectionLength > 0)
        miCopy.Enabled = (textBox.SelectionLength > 0)
        miDelete.Enabled = (textBox.SelectionLength > 0)

        miSelectAll.Enabled = True

    End Sub

    ''' <summary>
    ''' Each menu handler finds its target box through the parent menu's SourceControl, so the same
    ''' items work for whichever box opened the menu.
    ''' </summary>
    Private Sub miSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim item As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(item.Parent, ContextMenu)
        Dim textBox As TextBox = CType(menu.SourceControl(), TextBox)
        textBox.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim item As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(item.Parent, ContextMenu)
        Dim textBox As TextBox = CType(menu.SourceControl(), TextBox)
        textBox.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim item As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(item.Parent, ContextMenu)
        Dim textBox As TextBox = CType(menu.SourceControl(), TextBox)
        textBox.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim item As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(item.Parent, ContextMenu)
        Dim textBox As TextBox = CType(menu.SourceControl(), TextBox)
        textBox.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim item As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(item.Parent, ContextMenu)
        Dim textBox As TextBox = CType(menu.SourceControl(), TextBox)
        textBox.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim item As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(item.Parent, ContextMenu)
        Dim textBox As TextBox = CType(menu.SourceControl(), TextBox)
        ' Replacing the selection with an empty string deletes it without touching the clipboard,
        ' unlike Cut.
        textBox.SelectedText = ""
    End Sub


#End Region

    ''' <summary>
    ''' The menu must be attached after InitializeComponent, which creates both the boxes and
    ''' EditContext.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Only the boxes listed here get the custom menu; they are the same boxes handled by the
        ' TextBox_* events.
        txtEmail.ContextMenu = EditContext
        txtBName.ContextMenu = EditContext
        txtBAddress1.ContextMenu = EditContext
        txtBAddress2.ContextMenu = EditContext
        txtBCity.ContextMenu = EditContext
        txtBState.ContextMenu = EditContext
        txtBZip.ContextMenu = EditContext
        txtBCountry.ContextMenu = EditContext
        txtBPhone.ContextMenu = EditContext

        txtSName.ContextMenu = EditContext
        txtSAddress1.ContextMenu = EditContext
        txtSAddress2.ContextMenu = EditContext
        txtSCity.ContextMenu = EditContext
        txtSState.ContextMenu = EditContext
        txtSZip.ContextMenu = EditContext
        txtSCountry.ContextMenu = EditContext
        txtSPhone.ContextMenu = EditContext

        txtCardName.ContextMenu = EditContext
        txtCardNumber.ContextMenu = EditContext
    End Sub

    ''' <summary>
    ''' Four lines match the print captions: subtotal, shipping, a blank line, then the total, with
    ''' 19.95 + 5.00 = 24.95.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Label24.Text = "$19.95" + vbCrLf + "$5.00" + vbCrLf + vbCrLf + "$24.95"
    End Sub

    ''' <summary>
    ''' Same layout for the second option: 24.95 + 5.00 = 29.95.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Label24.Text = "$24.95" + vbCrLf + "$5.00" + vbCrLf + vbCrLf + "$29.95"
    End Sub
End Class

Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' The profile list, and the Load/Save pairs of the panels Name, Insurance, Doctor, Contacts,
''' History, the symptom diary, Recommendations, Prescriptions and Supplements. Each Load fills its
''' panel's controls from the current profile's rows, and each Save writes them back.
''' </summary>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Profile List "

    ''' <summary>
    ''' Fills the profile list with &lt;New Profile&gt; and the names in hdUsers. It then selects the
    ''' profile in UserID, or when none is loaded the one hdConfig keeps as 'lastuser'; selecting it
    ''' loads that profile through cbUserName_SelectedIndexChanged. A profile no longer in hdUsers
    ''' leaves nothing selected.
    ''' </summary>
    Private Sub LoadUser()
        Try
            ' Kept before the list is cleared, since clearing the selection unloads the profile.
            Dim uid As Integer = UserID
            Dim sel As Integer = -1
            Dim db As New SysDB
            Dim r As OleDbDataReader

            If uid = -1 Then
                r = db.GetParamReader("select val_int from hdConfig where [option] = ?", "lastuser")
                If r.Read AndAlso Not IsDBNull(r("val_int")) Then uid = Convert.ToInt32(r("val_int"))
                r.Close()
            End If

            cbUserName.Items.Clear()
            cbUserName.Items.Add("<New Profile>")
            r = db.GetParamReader("select userid, username from hdUsers order by username")
            While r.Read
                Dim i As Integer = cbUserName.Items.Add(r("username").ToString())
                If Convert.ToInt32(r("userid")) = uid Then sel = i
            End While
            r.Close()
            db.CloseConnection()

            If sel <> -1 Then cbUserName.SelectedIndex = sel
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Profiles")
            f.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Name, Insurance and Contacts "

    Private Sub LoadNameInfo()
        Try
            Dim db As New SysDB
            Dim r As OleDbDataReader = db.GetParamReader("select * from hdPersonal where userid = ?", UserID)
            If r.Read Then
                txtFirstName.Text = r("firstname").ToString()
                txtMiddleName.Text = r("middlename").ToString()
                txtLastName.Text = r("lastname").ToString()
                txtAddress.Text = r("address").ToString()
                txtPhone1.Text = r("phone1").ToString()
                txtPhone2.Text = r("phone2").ToString()
                txtFax.Text = r("fax").ToString()
                txtEmail.Text = r("email").ToString()
                ' A new profile has no birth date yet and keeps the date the picker shows.
                If Not IsDBNull(r("birthdate")) Then dtBirthDate.Value = Convert.ToDateTime(r("birthdate"), _ci)
                cbGender.SelectedIndex = cbGender.Items.IndexOf(r("gender").ToString())
                txtBloodType.Text = r("bloodtype").ToString()
                chkDonor.Checked = Not IsDBNull(r("organdonor")) AndAlso Convert.ToBoolean(r("organdonor"))
                ' The smoker and drinker lists hold "No" and "Yes", in that order.
                cbSmoker.SelectedIndex = If(Not IsDBNull(r("smoker")) AndAlso Convert.ToBoolean(r("smoker")), 1, 0)
                cbDrinker.SelectedIndex = If(Not IsDBNull(r("drinker")) AndAlso Convert.ToBoolean(r("drinker")), 1, 0)
                txtRace.Text = r("race").ToString()
                txtHeight.Text = r("height").ToString()
                txtWeight.Text = r("weight").ToString()
                txtHairColor.Text = r("haircolor").ToString()

                ' The photo is drawn 136 high at its own proportions, as a newly chosen one is.
                Dim img As String = r("photo").ToString()
                If img <> "" And File.Exists(WorkingFolder & "\" & img) Then
                    Dim bm As New Bitmap(WorkingFolder & "/" & img)
                    Dim bm2 As New Bitmap(CInt(bm.Width / bm.Height * 136), 136)
                    Dim g As Graphics = Graphics.FromImage(bm2)
                    g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                    g.DrawImage(bm, 0, 0, bm2.Width + 1, bm2.Height + 1)
                    g.Dispose()
                    pbPhoto.Image = bm2
                    pbPhoto.Width = bm2.Width
                    ' Releases the file, which the Bitmap would otherwise keep locked.
                    bm.Dispose()
                    btnNoPhoto.Enabled = True
                Else
                    LoadDefaultImage(pbPhoto, 136, 96)
                End If
            End If
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Personal Information")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub SaveNameInfo()
        Try
            Dim db As New SysDB
            db.ExecuteParams("update hdPersonal set firstname = ?, middlename = ?, lastname = ?, address = ?, phone1 = ?, phone2 = ?, fax = ?, email = ?, birthdate = ?, gender = ?, bloodtype = ?, organdonor = ?, smoker = ?, drinker = ?, race = ?, height = ?, weight = ?, haircolor = ? where userid = ?", _
                txtFirstName.Text, txtMiddleName.Text, txtLastName.Text, txtAddress.Text, txtPhone1.Text, txtPhone2.Text, txtFax.Text, txtEmail.Text, _
                dtBirthDate.Value, cbGender.Text, txtBloodType.Text, chkDonor.Checked, cbSmoker.SelectedIndex = 1, cbDrinker.SelectedIndex = 1, _
                txtRace.Text, txtHeight.Text, txtWeight.Text, txtHairColor.Text, UserID)
            db.CloseConnection()
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Personal Information")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub LoadInsurance()
        Try
            Dim db As New SysDB
            Dim r As OleDbDataReader = db.GetParamReader("select notes from hdInsurance where userid = ?", UserID)
            If r.Read Then
                rtfInsurance.Rtf = r("notes").ToString()
            Else
                rtfInsurance.Clear()
            End If
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Insurance")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' A profile has no hdInsurance row until its notes are first saved; the row is added then.
    ''' </summary>
    Private Sub SaveInsurance()
        Try
            ' With no profile loaded there is nothing to save, and no row must be added.
            If UserID <> -1 Then
                Dim db As New SysDB
                If db.ExecuteParams("update hdInsurance set notes = ? where userid = ?", rtfInsurance.Rtf, UserID) = 0 Then
                    db.ExecuteParams("insert into hdInsurance(userid, notes) values(?, ?)", UserID, rtfInsurance.Rtf)
                End If
                db.CloseConnection()
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Insurance")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The four emergency contacts and the notes on personal characteristics are kept in the
    ''' profile's hdPersonal row.
    ''' </summary>
    Private Sub LoadContacts()
        Try
            Dim db As New SysDB
            Dim r As OleDbDataReader = db.GetParamReader("select econtact1, ephone1, erelation1, econtact2, ephone2, erelation2, econtact3, ephone3, erelation3, econtact4, ephone4, erelation4, enotes from hdPersonal where userid = ?", UserID)
            If r.Read Then
                txtEContact1.Text = r("econtact1").ToString()
                txtEPhone1.Text = r("ephone1").ToString()
                txtERel1.Text = r("erelation1").ToString()
                txtEContact2.Text = r("econtact2").ToString()
                txtEPhone2.Text = r("ephone2").ToString()
                txtERel2.Text = r("erelation2").ToString()
                txtEContact3.Text = r("econtact3").ToString()
                txtEPhone3.Text = r("ephone3").ToString()
                txtERel3.Text = r("erelation3").ToString()
                txtEContact4.Text = r("econtact4").ToString()
                txtEPhone4.Text = r("ephone4").ToString()
                txtERel4.Text = r("erelation4").ToString()
                rtfContacts.Rtf = r("enotes").ToString()
            End If
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Contacts")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub SaveContacts()
        Try
            Dim db As New SysDB
            db.ExecuteParams("update hdPersonal set econtact1 = ?, ephone1 = ?, erelation1 = ?, econtact2 = ?, ephone2 = ?, erelation2 = ?, econtact3 = ?, ephone3 = ?, erelation3 = ?, econtact4 = ?, ephone4 = ?, erelation4 = ?, enotes = ? where userid = ?", _
                txtEContact1.Text, txtEPhone1.Text, txtERel1.Text, txtEContact2.Text, txtEPhone2.Text, txtERel2.Text, _
                txtEContact3.Text, txtEPhone3.Text, txtERel3.Text, txtEContact4.Text, txtEPhone4.Text, txtERel4.Text, rtfContacts.Rtf, UserID)
            db.CloseConnection()
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Contacts")
            f.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Doctors "

    ''' <summary>
    ''' Lists the profile's doctors and shows the first one, or empties and disables the doctor
    ''' fields when there is none.
    ''' </summary>
    Private Sub LoadDoctor()
        Try
            ' Cleared first, so nothing shown before is saved over a doctor of the new list.
            LastDoctorIndex = -1
            lbDoctorList.Items.Clear()
            Dim db As New SysDB
            Dim r As OleDbDataReader = db.GetParamReader("select * from hdDoctor where userid = ? order by id", UserID)
            While r.Read
                lbDoctorList.Items.Add(New DoctorInfo(Convert.ToInt32(r("id")), r("firstname").ToString(), r("middle").ToString(), r("lastname").ToString(), r("title").ToString(), r("creds").ToString(), r("doctype").ToString(), r("practice").ToString(), r("phone").ToString(), r("address").ToString(), r("notes").ToString()))
            End While
            r.Close()
            db.CloseConnection()

            If lbDoctorList.Items.Count = 0 Then
                DisableDoctor()
                btnRemoveDoctor.Enabled = False
            Else
                lbDoctorList.SelectedIndex = 0
                ' The list's selection handler shows the doctor; where it did not run (the
                ' selection was already 0), the doctor is shown here.
                If LastDoctorIndex = -1 Then SaveDoctorItem()
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Doctors")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the fields back to the doctor they show, the one at LastDoctorIndex.
    ''' </summary>
    Private Sub SaveDoctor()
        Try
            If LastDoctorIndex <> -1 Then
                Dim d As DoctorInfo = lbDoctorList.Items(LastDoctorIndex)
                d.Title = cbDoctorTitle.Text
                d.FirstName = txtDocFName.Text
                d.MiddleInitial = txtDocMName.Text
                d.LastName = txtDocLName.Text
                d.Credentials = txtCredentials.Text
                d.PracticeType = cbDocType.Text
                d.Practice = txtDocPractice.Text
                d.Phone = txtDocWorkPhone.Text
                d.Address = txtDocAddress.Text
                d.Notes = rtfDocNotes.Rtf
                Dim db As New SysDB
                db.ExecuteParams("update hdDoctor set title = ?, firstname = ?, middle = ?, lastname = ?, creds = ?, doctype = ?, practice = ?, phone = ?, address = ?, notes = ? where id = ? and userid = ?", _
                    d.Title, d.FirstName, d.MiddleInitial, d.LastName, d.Credentials, d.PracticeType, d.Practice, d.Phone, d.Address, d.Notes, d.ID, UserID)
                db.CloseConnection()
                ' Putting the doctor back into its slot makes the list show the saved name. The
                ' flag makes the list's selection handler skip the change this may raise.
                changingtext = True
                lbDoctorList.Items(LastDoctorIndex) = d
                changingtext = False
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Doctor")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the doctor the fields show, then shows the selected doctor in them. Nothing happens
    ''' while no doctor is selected, as while one is being removed.
    ''' </summary>
    Private Sub SaveDoctorItem()
        Try
            If lbDoctorList.SelectedIndex <> -1 Then
                SaveDoctor()
                Dim d As DoctorInfo = lbDoctorList.SelectedItem
                cbDoctorTitle.Text = d.Title
                txtDocFName.Text = d.FirstName
                txtDocMName.Text = d.MiddleInitial
                txtDocLName.Text = d.LastName
                txtCredentials.Text = d.Credentials
                cbDocType.Text = d.PracticeType
                txtDocPractice.Text = d.Practice
                txtDocWorkPhone.Text = d.Phone
                txtDocAddress.Text = d.Address
                rtfDocNotes.Rtf = d.Notes
                For Each c As Control In GroupBox5.Controls
                    c.Enabled = True
                Next
                LastDoctorIndex = lbDoctorList.SelectedIndex
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Change Doctor")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Empties and disables the doctor fields while no doctor is shown. The list and its New and
    ''' Remove buttons keep their state.
    ''' </summary>
    Private Sub DisableDoctor()
        cbDoctorTitle.Text = ""
        txtDocFName.Clear()
        txtDocMName.Clear()
        txtDocLName.Clear()
        txtCredentials.Clear()
        cbDocType.Text = ""
        txtDocPractice.Clear()
        txtDocWorkPhone.Clear()
        txtDocAddress.Clear()
        rtfDocNotes.Clear()
        For Each c As Control In GroupBox5.Controls
            If Not (c Is lbDoctorList Or c Is btnAddDoctor Or c Is btnRemoveDoctor) Then c.Enabled = False
        Next
    End Sub

#End Region

#Region " History, Symptom Diary and Recommendations "

    ''' <summary>
    ''' Lists the profile's conditions (type 'V') and allergies (type 'A') and selects the first,
    ''' whose notes the lists' selection handlers then show.
    ''' </summary>
    Private Sub LoadHistory()
        Try
            ' Reset first, so no notes are saved over an entry of the new lists.
            LastConditionIndex = -1
            LastAllergyIndex = -1
            lbConditions.Items.Clear()
            lbAllergies.Items.Clear()
            rtfHistory.Clear()
            Dim db As New SysDB
            Dim r As OleDbDataReader = db.GetParamReader("select id, condition, type, notes from hdConditions where userid = ? order by condition", UserID)
            While r.Read
                Dim k As New KnownCondition(Convert.ToInt32(r("id")), r("condition").ToString(), r("type").ToString(), r("notes").ToString())
                If k.Type = "A" Then
                    lbAllergies.Items.Add(k)
                Else
                    lbConditions.Items.Add(k)
                End If
            End While
            r.Close()
            db.CloseConnection()

            If lbConditions.Items.Count > 0 Then
                lbConditions.SelectedIndex = 0
            ElseIf lbAllergies.Items.Count > 0 Then
                lbAllergies.SelectedIndex = 0
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load History")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the notes to whichever condition or allergy is selected.
    ''' </summary>
    Private Sub SaveHistory()
        If lbConditions.SelectedIndex <> -1 Then
            SaveCondition()
        ElseIf lbAllergies.SelectedIndex <> -1 Then
            SaveAllergy()
        End If
    End Sub

    ''' <summary>
    ''' Lists the profile's symptom diary entries by date and selects the first, whose notes the
    ''' list's selection handler then shows.
    ''' </summary>
    Private Sub LoadGalsaLia()
        Try
            LastSymptomIndex = -1
            cbSymptoms.Items.Clear()
            rtfGalsaLia.Clear()
            Dim db As New SysDB
            Dim r As OleDbDataReader = db.GetParamReader("select id, title, datestamp, notes from hdSymptoms where userid = ? order by datestamp", UserID)
            While r.Read
                cbSymptoms.Items.Add(New Symptom(Convert.ToInt32(r("id")), r("title").ToString(), Convert.ToDateTime(r("datestamp"), _ci), r("notes").ToString()))
            End While
            r.Close()
            db.CloseConnection()
            If cbSymptoms.Items.Count > 0 Then cbSymptoms.SelectedIndex = 0
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load GalsaLia!")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the notes shown to the selected symptom diary entry.
    ''' </summary>
    Private Sub SaveGalsaLia()
        Try
            If cbSymptoms.SelectedIndex <> -1 Then
                Dim s As Symptom = cbSymptoms.SelectedItem
                s.Notes = rtfGalsaLia.Rtf
                StoreNotes("hdSymptoms", s.ID, s.Notes)
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save GalsaLia!")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the profile's recommendations by date and selects the first, whose notes
    ''' ChangeRecommend then shows.
    ''' </summary>
    Private Sub LoadRecommend()
        Try
            LastRecommendIndex = -1
            cbRecommendDate.Items.Clear()
            rtfRecommend.Clear()
            Dim db As New SysDB
            Dim r As OleDbDataReader = db.GetParamReader("select id, title, datestamp, notes from hdRecommendations where userid = ? order by datestamp", UserID)
            While r.Read
                cbRecommendDate.Items.Add(New Recommendation(Convert.ToInt32(r("id")), r("title").ToString(), Convert.ToDateTime(r("datestamp"), _ci), r("notes").ToString()))
            End While
            r.Close()
            db.CloseConnection()
            If cbRecommendDate.Items.Count > 0 Then cbRecommendDate.SelectedIndex = 0
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Recommendations")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub SaveRecommend()
        If cbRecommendDate.SelectedIndex <> -1 Then SaveRecommend(cbRecommendDate.SelectedItem)
    End Sub

    ''' <summary>
    ''' Saves the notes shown to the recommendation r.
    ''' </summary>
    Private Sub SaveRecommend(ByVal r As Recommendation)
        Try
            r.Notes = rtfRecommend.Rtf
            StoreNotes("hdRecommendations", r.ID, r.Notes)
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Recommendation")
            f.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Prescriptions and Supplements "

    ''' <summary>
    ''' Lists the profile's prescriptions and shows the first, or disables the fields when there is
    ''' none.
    ''' </summary>
    Private Sub LoadPrescriptions()
        Try
            LastPrescIndex = -1
            lbPrescriptions.Items.Clear()
            Dim db As New SysDB
            Dim r As OleDbDataReader = db.GetParamReader("select * from hdPrescriptions where userid = ? order by drugname", UserID)
            While r.Read
                lbPrescriptions.Items.Add(New Prescription(Convert.ToInt32(r("id")), r("drugname").ToString(), r("drname").ToString(), r("drugstore").ToString(), r("prescno").ToString(), r("amount").ToString(), CInt(Val(r("unit").ToString())), r("directions").ToString(), Not IsDBNull(r("current")) AndAlso Convert.ToBoolean(r("current")), r("sideeffects").ToString()))
            End While
            r.Close()
            db.CloseConnection()
            If lbPrescriptions.Items.Count > 0 Then lbPrescriptions.SelectedIndex = 0
            ' Shown here unless the list's selection handler has shown it already.
            If LastPrescIndex = -1 Then ShowPresc(lbPrescriptions.SelectedItem)
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Prescriptions")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the fields back to the prescription they show, the one at LastPrescIndex.
    ''' </summary>
    Private Sub SavePrescription()
        Try
            If LastPrescIndex <> -1 Then
                Dim p As Prescription = lbPrescriptions.Items(LastPrescIndex)
                p.PrescriptionName = txtPrescName.Text
                p.DoctorName = txtDocName.Text
                p.DoctorPhone = txtDocPhone.Text
                p.PrescriptionNumber = txtPrescNo.Text
                p.Amount = txtPrescAmount.Text
                p.Unit = CInt(udUnit.Value)
                p.Directions = txtDirections.Text
                p.SideEffects = txtSideEffects.Text
                p.Current = chkCurrent.Checked
                Dim db As New SysDB
                db.ExecuteParams("update hdPrescriptions set drugname = ?, drname = ?, drugstore = ?, prescno = ?, amount = ?, unit = ?, directions = ?, sideeffects = ?, [current] = ? where id = ? and userid = ?", _
                    p.PrescriptionName, p.DoctorName, p.DoctorPhone, p.PrescriptionNumber, p.Amount, p.Unit, p.Directions, p.SideEffects, p.Current, p.ID, UserID)
                db.CloseConnection()
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Prescription")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the prescription the fields show, then shows p in them. Nothing empties and disables
    ''' the fields. A caller removing the shown prescription sets LastPrescIndex to -1 first.
    ''' </summary>
    Private Sub ShowPresc(ByVal p As Prescription)
        SavePrescription()
        For Each c As Control In GroupBox8.Controls
            c.Enabled = Not p Is Nothing Or c Is lbPrescriptions Or c Is btnNewPrescription
        Next
        If p Is Nothing Then p = New Prescription(-1, "", "", "", "", "", 1, "", False, "")
        txtPrescName.Text = p.PrescriptionName
        txtDocName.Text = p.DoctorName
        txtDocPhone.Text = p.DoctorPhone
        txtPrescNo.Text = p.PrescriptionNumber
        txtPrescAmount.Text = p.Amount
        udUnit.Value = Math.Max(p.Unit, udUnit.Minimum)
        txtDirections.Text = p.Directions
        txtSideEffects.Text = p.SideEffects
        chkCurrent.Checked = p.Current
        LastPrescIndex = lbPrescriptions.Items.IndexOf(p)
    End Sub

    ''' <summary>
    ''' Lists the profile's supplements and shows the first, or disables the fields when there is
    ''' none.
    ''' </summary>
    Private Sub LoadSupplements()
        Try
            LastSuppIndex = -1
            lbSupplements.Items.Clear()
            Dim db As New SysDB
            Dim r As OleDbDataReader = db.GetParamReader("select * from hdSupplements where userid = ? order by vitamin", UserID)
            While r.Read
                lbSupplements.Items.Add(New Supplement(Convert.ToInt32(r("id")), r("vitamin").ToString(), r("dosage").ToString(), CInt(Val(r("frequency").ToString())), r("directions").ToString(), Not IsDBNull(r("current")) AndAlso Convert.ToBoolean(r("current"))))
            End While
            r.Close()
            db.CloseConnection()
            If lbSupplements.Items.Count > 0 Then lbSupplements.SelectedIndex = 0
            ' Shown here unless the list's selection handler has shown it already.
            If LastSuppIndex = -1 Then ShowSupp(lbSupplements.SelectedItem)
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Supplements")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the fields back to the supplement they show, the one at LastSuppIndex.
    ''' </summary>
    Private Sub SaveSupplement()
        Try
            If LastSuppIndex <> -1 Then
                Dim s As Supplement = lbSupplements.Items(LastSuppIndex)
                s.SupplementName = txtSuppName.Text
                s.Dosage = txtSuppDosage.Text
                s.Frequency = CInt(udSuppFreq.Value)
                s.Directions = txtSuppDir.Text
                s.Current = chkSuppCurrent.Checked
                Dim db As New SysDB
                db.ExecuteParams("update hdSupplements set vitamin = ?, dosage = ?, frequency = ?, directions = ?, [current] = ? where id = ? and userid = ?", _
                    s.SupplementName, s.Dosage, s.Frequency, s.Directions, s.Current, s.ID, UserID)
                db.CloseConnection()
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Supplement")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the supplement the fields show, then shows s in them. Nothing empties and disables
    ''' the fields. A caller removing the shown supplement sets LastSuppIndex to -1 first.
    ''' </summary>
    Private Sub ShowSupp(ByVal s As Supplement)
        SaveSupplement()
        For Each c As Control In GroupBox9.Controls
            c.Enabled = Not s Is Nothing Or c Is lbSupplements Or c Is Button7
        Next
        If s Is Nothing Then s = New Supplement(-1, "", "", 1, "", False)
        txtSuppName.Text = s.SupplementName
        txtSuppDosage.Text = s.Dosage
        udSuppFreq.Value = Math.Max(s.Frequency, udSuppFreq.Minimum)
        txtSuppDir.Text = s.Directions
        chkSuppCurrent.Checked = s.Current
        LastSuppIndex = lbSupplements.Items.IndexOf(s)
    End Sub

#End Region

End Class

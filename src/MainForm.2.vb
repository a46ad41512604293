' Sets up the main form: the constructor builds the form, points the current directory at the
' executable's folder, registers nine rich-text note boxes with Speller, and gives the note and
' text boxes one shared edit context menu. It then reads command-line arguments to pick a startup
' panel. Dispose releases the designer's component container before the base form. The remaining
' fields hold shared form state: loading and change flags, remembered list selections, and
' printing progress.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Web.Mail
Imports System.IO
Imports System.Collections
Imports System.ComponentModel

Imports Atalasoft.Twain.Lite

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal args As String())
        MyBase.New()
        Dim arg As String

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'My code
        Environment.CurrentDirectory = Path.GetDirectoryName(Application.ExecutablePath)
        UserName = SystemInformation.UserName


        'Manually set text control array
        Dim ctrl(8) As KeyotiRichTextBoxEx
        ' ctrl(8) has an upper bound of 8, so it holds nine boxes at indices 0 to 8; adding a box
        ' means raising that bound.
        ctrl(0) = rtfInsurance
        ctrl(1) = rtfHistory
        ctrl(2) = rtfResearch
        ctrl(3) = rtfContacts
        ctrl(4) = rtfRecommend
        ctrl(5) = rtfDocNotes
        ctrl(6) = rtfGalsaLia
        ctrl(7) = rtfEye
        ctrl(8) = rtfImmune
        Speller.TextComponents = ctrl
        ' The edit menu serves the note boxes and the text boxes.
        For Each box As Control In New Control() {rtfInsurance, rtfHistory, rtfResearch, rtfContacts, rtfRecommend, rtfDocNotes, rtfGalsaLia, rtfEye, rtfImmune, txtAddress, txtBackup, txtBloodType, txtCredentials, txtDirections, txtDocAddress, txtDocFName, txtDocLName, txtDocMName, txtDocName, txtDocPhone, txtDocPractice, txtDocWorkPhone, txtEContact1, txtEContact2, txtEContact3, txtEContact4, txtEPhone1, txtEPhone2, txtEPhone3, txtEPhone4, txtERel1, txtERel2, txtERel3, txtERel4, txtEmail, txtFax, txtFirstName, txtHairColor, txtHeight, txtLastName, txtMiddleName, txtPhone1, txtPhone2, txtPrescAmount, txtPrescName, txtPrescNo, txtRace, txtRestore, txtSideEffects, txtSuppDir, txtSuppDosage, txtSuppName, txtWeight}
            ' Every control in the list shares the same EditContext instance, so a text box
            ' missing from the list gets no edit menu.
            box.ContextMenu = EditContext
        Next
        'End of My Code

        'Check command line arguments
        For Each arg In args
            ' Each argument overwrites startuppanel, so only the last one counts. For example,
            ' {"/APPTS"} selects pnlAppointments, but {"/appts", "/x"} ends with Nothing.
            Select Case arg.ToLower
                Case "/appts"
                    startuppanel = Me.pnlAppointments
                Case Else
                    startuppanel = Nothing
            End Select
        Next


    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, while the base Dispose runs in both
        ' cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer


#Region "Public Data Members (and other special registry access functions)"
        Public pagenumber As Integer = 1
        Public loading As Boolean = True
        Public changingchart As Boolean = False
        Public UserRegistered As Boolean = False
        Public ConnectionString As String
        ''' <summary>
        ''' Field initializers run before the constructor body, so this folder is computed before
        ''' the current directory is changed.
        ''' </summary>
        Public WorkingFolder As String = Path.GetDirectoryName(Application.ExecutablePath)

#End Region

#Region "Private Data Members"

        Private changingtext As Boolean = False
        Private changingidx As Boolean = False
        ''' <summary>
        ''' A value of -1 means no list entry has been remembered yet.
        ''' </summary>
        Private LastConditionIndex As Integer = -1
        Private LastAllergyIndex As Integer = -1
        Private LastPrescIndex As Integer = -1
        Private LastSuppIndex As Integer = -1
        Private LastResearchTopic As Integer = -1
        Private LastSymptomIndex As Integer = -1
        Private LastRecommendIndex As Integer = -1
        Private LastImmuneIndex As Integer = -1
        Private LastEyeExamIndex As Integer = -1
        Private LastDoctorIndex As Integer = -1
        ''' <summary>
        ''' These flags mark a delete in progress.
        ''' </summary>
        Private ConditionDeleting As Boolean = False
        Private AllergyDeleting As Boolean = False
        Private SymptomDeleting As Boolean = False
        Private RecommendDeleting As Boolean = False
        Private TopicAdding As Boolean = False
        ''' <summary>
        ''' UserID stays -1 until a user is loaded.
        ''' </summary>
        Private UserID As Int32 = -1
        Private EyeExamDeleting As Boolean = False

        'Object to hold in question data
        Private CurrentlbItem As Integer = -1

        'Printout data
        Private printpos As Integer = 0
        ''' <summary>
        ''' These fields track progress across print pages, including attachments and the cover
        ''' page.
        ''' </summary>
        Private printlen As Integer = 0
        Private moreattach As Boolean = False
        Private printattach As Boolean = True
        Private p_attach As New ArrayList
        Private currentitem As Integer = 0
        Dim printcover As Boolean = False

        Private titlebarimage As Image = My.Resources.PIHeader
        Private containercolor As Color = Color.Beige
        Private UserNum As Integer = 1

        Private printapptsdirect As Boolean = False

#End Region


End Class

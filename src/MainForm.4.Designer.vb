Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents cbSmoker As System.Windows.Forms.ComboBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents grpSteps As System.Windows.Forms.GroupBox
    Friend WithEvents lvSteps As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents dtDiet As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents btnRemoveFoodItem As System.Windows.Forms.Button
    Friend WithEvents btnEditFoodItem As System.Windows.Forms.Button
    Friend WithEvents btnAddFoodItem As System.Windows.Forms.Button
    Friend WithEvents lvCalories As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblCalories As System.Windows.Forms.Label
    Friend WithEvents btnSelectPhotoSignin As System.Windows.Forms.Button
    Friend WithEvents btnSavePersonal As System.Windows.Forms.Button
    Friend WithEvents btnSaveInsurance As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents btnNoPhoto As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents btnSavePrescription As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents btnSaveEyeExams As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents chkBackupExit As System.Windows.Forms.CheckBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents cbDefaultFont As System.Windows.Forms.ComboBox
    Friend WithEvents cbDefaultFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents btnRenameEyeExam As System.Windows.Forms.Button
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents btnRenameRecommend As System.Windows.Forms.Button
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents rtfContacts As KeyotiRichTextBoxEx
    Friend WithEvents ToolBar8 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton103 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton104 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton105 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton106 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton107 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton108 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton109 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton110 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton111 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton112 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton113 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton114 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton115 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton116 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton117 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton118 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton119 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents LinkSpecial As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkWelcome As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkDiet As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlDiet As System.Windows.Forms.Panel
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents pnlWelcome As System.Windows.Forms.Panel
#End Region

End Class

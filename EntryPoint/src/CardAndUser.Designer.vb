<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CardAndUser
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainTab As System.Windows.Forms.TabControl
    Friend WithEvents TabUsers As System.Windows.Forms.TabPage
    Friend WithEvents TabCard As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripUser As System.Windows.Forms.ToolStrip
    Friend WithEvents NewUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents UserSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CardToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ReadCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents TrashUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents InitCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents CardSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents OneDayCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GP1TabCard As System.Windows.Forms.GroupBox
    Friend WithEvents IdCard As System.Windows.Forms.TextBox
    Friend WithEvents stopValidCard As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents startValidCard As System.Windows.Forms.DateTimePicker
    Friend WithEvents CardWMessageTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dateWM As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dateCreditDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents telText As System.Windows.Forms.TextBox
    Friend WithEvents cf As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents indirizzoText As System.Windows.Forms.TextBox
    Friend WithEvents cellText As System.Windows.Forms.TextBox
    Friend WithEvents postaText As System.Windows.Forms.TextBox
    Friend WithEvents surname As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents namee As System.Windows.Forms.TextBox
    Friend WithEvents NewCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents TrashCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewCardUser As System.Windows.Forms.Button
    Friend WithEvents StopCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveCalendar As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents AddCalendar As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents timeRfid As System.Windows.Forms.Timer
    Friend WithEvents timeProgress As System.Windows.Forms.Timer
    Friend WithEvents jProgressStatus As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents cardTextStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SearchUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents timeReadCard As System.Windows.Forms.Timer
    Friend WithEvents ReportUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents SelectCalendar As ObjectGraphic.DataView
    Friend WithEvents AllCalendar As ObjectGraphic.DataView
    Friend WithEvents Card_List As ObjectGraphic.DataView
    Friend WithEvents AddWizard As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddCalendars As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Woman As RadioButton
    Friend WithEvents Man As RadioButton
    Friend WithEvents Label17 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents birthplace As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Privacy As CheckBox
    Friend WithEvents UserImage As PictureBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents PP As CheckBox
    Friend WithEvents Mailing As CheckBox
    Friend WithEvents ToolStripImage As ToolStrip
    Friend WithEvents UploadImage As ToolStripButton
    Friend WithEvents RemoveImage As ToolStripButton
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents cap As TextBox
    Friend WithEvents province As TextBox
    Friend WithEvents city As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents maritalStatus As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents occupation As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents qualification As TextBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents birthday As MaskedTextBox
    Friend WithEvents oldText As TextBox
    Friend WithEvents TextUser As Label
    Friend WithEvents User_List As ObjectGraphic.DataView
    Friend WithEvents FileDialogImage As OpenFileDialog

    Private AllFormState As String()
    Private StripFormState As String()
    Private stripMenuUser As Object()
    Private allUserString As String()
    Private descColumn As String()
    Private descColumnReport As String()
    Private ListSCF As ListSearch
    Private ListSBirthday As ListSearch
    Private ListSSurname As ListSearch
    Friend WithEvents ListSName As ListSearch
    Private searchTable As System.Data.DataTable
    Private statusDataUser As CardAndUser.BgEvents
    Private UserTabState As CardAndUser.Formstate
    Private logicUserList As GraficLogic.WorksProperty
    Private stipMenuCard As Object()
    Private textBox As System.Windows.Forms.TextBox()
    Private allCardString As String()
    Private textSearch As String()
    Private dataTmp As String()
    Private dataTraceCard As System.Data.DataTable
    Private CardTabState As CardAndUser.Formstate
    Private WStateCard As CardAndUser.WriteCardState
    Private RStateCard As CardAndUser.ReadCardState
    Private remListServ As System.Collections.Generic.List(Of String)
    Private statusDataCard As CardAndUser.BgEvents
    Private logicCardList As GraficLogic.WorksProperty
    Private serToWrite As Integer
    Private posToWrite As Integer
    Private waitForm As WaitForm
    Private viewDescUser As String()
    Private Const Default0TabCardGroup1 As String = " Utente non selezionato "
    Private Const Default1TabCardGroup1 As String = " Genera card per l'utente: "
    Private stCard As LoggerEnumShare.StateCard
    Private PutMailBox As CardAndUser.ChangeData
End Class

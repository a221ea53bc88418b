<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryPoint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.MenuArchivio = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuManDbFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEsci = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuGestione = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuCardAndUser = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOnlySetup = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOnlyOneDay = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuRefillMoney = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuReport = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuReportData = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuLettore = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuReader = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuInfoFirmware = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuConfigureClock = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuLogSdCard = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuViewLog = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOperationSummary = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuUpdatingForm = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuArchivio, Me.MenuGestione, Me.MenuReport, Me.MenuLettore, Me.MenuHelp})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(784, 24)
        Me.MainMenu.TabIndex = 0
        '
        'MenuArchivio
        '
        Me.MenuArchivio.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuManDbFile, Me.MenuEsci})
        Me.MenuArchivio.Name = "MenuArchivio"
        Me.MenuArchivio.Text = "&Archivio"
        '
        'MenuManDbFile
        '
        Me.MenuManDbFile.Name = "MenuManDbFile"
        Me.MenuManDbFile.Text = "&File di lavoro"
        '
        'MenuEsci
        '
        Me.MenuEsci.Name = "MenuEsci"
        Me.MenuEsci.Text = "&Esci"
        '
        'MenuGestione
        '
        Me.MenuGestione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCardAndUser, Me.MenuOnlySetup, Me.MenuTools, Me.MenuOnlyOneDay, Me.MenuRefillMoney})
        Me.MenuGestione.Name = "MenuGestione"
        Me.MenuGestione.Text = "&Gestione"
        '
        'MenuCardAndUser
        '
        Me.MenuCardAndUser.Name = "MenuCardAndUser"
        Me.MenuCardAndUser.Text = "&Card e utenti"
        '
        'MenuOnlySetup
        '
        Me.MenuOnlySetup.Name = "MenuOnlySetup"
        Me.MenuOnlySetup.Text = "&Setup"
        '
        'MenuTools
        '
        Me.MenuTools.Name = "MenuTools"
        Me.MenuTools.Text = "C&onfigurazione"
        '
        'MenuOnlyOneDay
        '
        Me.MenuOnlyOneDay.Name = "MenuOnlyOneDay"
        Me.MenuOnlyOneDay.Text = "Abbonamento &giornaliero"
        '
        'MenuRefillMoney
        '
        Me.MenuRefillMoney.Name = "MenuRefillMoney"
        Me.MenuRefillMoney.Text = "Gestione c&redito"
        '
        'MenuReport
        '
        Me.MenuReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuReportData})
        Me.MenuReport.Name = "MenuReport"
        Me.MenuReport.Text = "&Report"
        '
        'MenuReportData
        '
        Me.MenuReportData.Name = "MenuReportData"
        Me.MenuReportData.Text = "&Reports"
        '
        'MenuLettore
        '
        Me.MenuLettore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuReader, Me.MenuInfoFirmware, Me.MenuConfigureClock, Me.MenuLogSdCard, Me.MenuViewLog, Me.MenuOperationSummary, Me.MenuUpdatingForm})
        Me.MenuLettore.Name = "MenuLettore"
        Me.MenuLettore.Text = "&Lettore"
        '
        'MenuReader
        '
        Me.MenuReader.Name = "MenuReader"
        Me.MenuReader.Text = "&Lettori"
        '
        'MenuInfoFirmware
        '
        Me.MenuInfoFirmware.Name = "MenuInfoFirmware"
        Me.MenuInfoFirmware.Text = "&Info firmware"
        '
        'MenuConfigureClock
        '
        Me.MenuConfigureClock.Name = "MenuConfigureClock"
        Me.MenuConfigureClock.Text = "&Orologio"
        '
        'MenuLogSdCard
        '
        Me.MenuLogSdCard.Name = "MenuLogSdCard"
        Me.MenuLogSdCard.Text = "Log &SD"
        '
        'MenuViewLog
        '
        Me.MenuViewLog.Name = "MenuViewLog"
        Me.MenuViewLog.Text = "&Visualizza log"
        '
        'MenuOperationSummary
        '
        Me.MenuOperationSummary.Name = "MenuOperationSummary"
        Me.MenuOperationSummary.Text = "&Riepilogo operazioni"
        '
        'MenuUpdatingForm
        '
        Me.MenuUpdatingForm.Name = "MenuUpdatingForm"
        Me.MenuUpdatingForm.Text = "&Aggiornamento firmware"
        '
        'MenuHelp
        '
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuInfo})
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Text = "&?"
        '
        'MenuInfo
        '
        Me.MenuInfo.Name = "MenuInfo"
        Me.MenuInfo.Text = "&Info"
        '
        'EntryPoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.MainMenu)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "EntryPoint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuArchivio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuManDbFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEsci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuGestione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCardAndUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOnlySetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOnlyOneDay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRefillMoney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuReportData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLettore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuReader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuInfoFirmware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuConfigureClock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLogSdCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuViewLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperationSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUpdatingForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuInfo As System.Windows.Forms.ToolStripMenuItem
End Class

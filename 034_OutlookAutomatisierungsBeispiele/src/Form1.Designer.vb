<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.bnViewsAuflisten = New System.Windows.Forms.Button()
        Me.bnExplorerBeispiel = New System.Windows.Forms.Button()
        Me.bnInspectorBeispiel = New System.Windows.Forms.Button()
        Me.bnPosteingangAuflisten = New System.Windows.Forms.Button()
        Me.bnKontenAuflisten = New System.Windows.Forms.Button()
        Me.bnPSTAuflisten = New System.Windows.Forms.Button()
        Me.bnBackupStore = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.bnTableBeispiel = New System.Windows.Forms.Button()
        Me.bnFindBetreff = New System.Windows.Forms.Button()
        Me.bnSearchUI = New System.Windows.Forms.Button()
        Me.bnSucheNachInhalt = New System.Windows.Forms.Button()
        Me.bnAnhaengeSuchen = New System.Windows.Forms.Button()
        Me.bnAdvancedSearchBeispiel = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.liAusgabe = New System.Windows.Forms.ListBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.bnSendMail = New System.Windows.Forms.Button()
        Me.bnObjectGuardBeispiel = New System.Windows.Forms.Button()
        Me.bnRecipientBeispiel = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.bnTermineResctrict = New System.Windows.Forms.Button()
        Me.bnFindTermine = New System.Windows.Forms.Button()
        Me.bnTerminAnlegen = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.bnAufgabeSuchenTable = New System.Windows.Forms.Button()
        Me.bnAufgabeSuchenFind = New System.Windows.Forms.Button()
        Me.tbAufgabeSuchbegriff = New System.Windows.Forms.TextBox()
        Me.bnAufgabeAnlegen = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.bnKontakteAuflisten = New System.Windows.Forms.Button()
        Me.bnKontakteWordExport = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.bnNotizAnlegen = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.bnRegelAnlegen = New System.Windows.Forms.Button()
        Me.bnRegelnAuflisten = New System.Windows.Forms.Button()
        Me.bnSendMailEvent = New System.Windows.Forms.Button()
        Me.tbBetreff = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bnAdvancedSearchEvent = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.bnViewsAuflisten)
        Me.GroupBox1.Controls.Add(Me.bnExplorerBeispiel)
        Me.GroupBox1.Controls.Add(Me.bnInspectorBeispiel)
        Me.GroupBox1.Controls.Add(Me.bnPosteingangAuflisten)
        Me.GroupBox1.Controls.Add(Me.bnKontenAuflisten)
        Me.GroupBox1.Controls.Add(Me.bnPSTAuflisten)
        Me.GroupBox1.Controls.Add(Me.bnBackupStore)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 10)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(228, 220)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Allgemein"
        '
        'bnViewsAuflisten
        '
        Me.bnViewsAuflisten.Location = New System.Drawing.Point(4, 177)
        Me.bnViewsAuflisten.Margin = New System.Windows.Forms.Padding(2)
        Me.bnViewsAuflisten.Name = "bnViewsAuflisten"
        Me.bnViewsAuflisten.Size = New System.Drawing.Size(166, 22)
        Me.bnViewsAuflisten.TabIndex = 6
        Me.bnViewsAuflisten.Text = "Views auflisten"
        Me.bnViewsAuflisten.UseVisualStyleBackColor = True
        '
        'bnExplorerBeispiel
        '
        Me.bnExplorerBeispiel.Location = New System.Drawing.Point(5, 151)
        Me.bnExplorerBeispiel.Margin = New System.Windows.Forms.Padding(2)
        Me.bnExplorerBeispiel.Name = "bnExplorerBeispiel"
        Me.bnExplorerBeispiel.Size = New System.Drawing.Size(166, 22)
        Me.bnExplorerBeispiel.TabIndex = 5
        Me.bnExplorerBeispiel.Text = "Explorer-Beispiel"
        Me.bnExplorerBeispiel.UseVisualStyleBackColor = True
        '
        'bnInspectorBeispiel
        '
        Me.bnInspectorBeispiel.Location = New System.Drawing.Point(4, 125)
        Me.bnInspectorBeispiel.Margin = New System.Windows.Forms.Padding(2)
        Me.bnInspectorBeispiel.Name = "bnInspectorBeispiel"
        Me.bnInspectorBeispiel.Size = New System.Drawing.Size(166, 22)
        Me.bnInspectorBeispiel.TabIndex = 4
        Me.bnInspectorBeispiel.Text = "Inspector-Beispiel"
        Me.bnInspectorBeispiel.UseVisualStyleBackColor = True
        '
        'bnPosteingangAuflisten
        '
        Me.bnPosteingangAuflisten.Location = New System.Drawing.Point(5, 97)
        Me.bnPosteingangAuflisten.Margin = New System.Windows.Forms.Padding(2)
        Me.bnPosteingangAuflisten.Name = "bnPosteingangAuflisten"
        Me.bnPosteingangAuflisten.Size = New System.Drawing.Size(166, 22)
        Me.bnPosteingangAuflisten.TabIndex = 3
        Me.bnPosteingangAuflisten.Text = "Posteingang auflisten"
        Me.bnPosteingangAuflisten.UseVisualStyleBackColor = True
        '
        'bnKontenAuflisten
        '
        Me.bnKontenAuflisten.Location = New System.Drawing.Point(5, 71)
        Me.bnKontenAuflisten.Margin = New System.Windows.Forms.Padding(2)
        Me.bnKontenAuflisten.Name = "bnKontenAuflisten"
        Me.bnKontenAuflisten.Size = New System.Drawing.Size(166, 22)
        Me.bnKontenAuflisten.TabIndex = 2
        Me.bnKontenAuflisten.Text = "Konten auflisten"
        Me.bnKontenAuflisten.UseVisualStyleBackColor = True
        '
        'bnPSTAuflisten
        '
        Me.bnPSTAuflisten.Location = New System.Drawing.Point(5, 45)
        Me.bnPSTAuflisten.Margin = New System.Windows.Forms.Padding(2)
        Me.bnPSTAuflisten.Name = "bnPSTAuflisten"
        Me.bnPSTAuflisten.Size = New System.Drawing.Size(166, 22)
        Me.bnPSTAuflisten.TabIndex = 1
        Me.bnPSTAuflisten.Text = "PST auflisten"
        Me.bnPSTAuflisten.UseVisualStyleBackColor = True
        '
        'bnBackupStore
        '
        Me.bnBackupStore.Location = New System.Drawing.Point(5, 18)
        Me.bnBackupStore.Margin = New System.Windows.Forms.Padding(2)
        Me.bnBackupStore.Name = "bnBackupStore"
        Me.bnBackupStore.Size = New System.Drawing.Size(166, 22)
        Me.bnBackupStore.TabIndex = 0
        Me.bnBackupStore.Text = "Backup Store"
        Me.bnBackupStore.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.bnAdvancedSearchEvent)
        Me.GroupBox2.Controls.Add(Me.bnTableBeispiel)
        Me.GroupBox2.Controls.Add(Me.bnFindBetreff)
        Me.GroupBox2.Controls.Add(Me.bnSearchUI)
        Me.GroupBox2.Controls.Add(Me.bnSucheNachInhalt)
        Me.GroupBox2.Controls.Add(Me.bnAnhaengeSuchen)
        Me.GroupBox2.Controls.Add(Me.bnAdvancedSearchBeispiel)
        Me.GroupBox2.Location = New System.Drawing.Point(510, 10)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(223, 229)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Suche"
        '
        'bnTableBeispiel
        '
        Me.bnTableBeispiel.Location = New System.Drawing.Point(19, 54)
        Me.bnTableBeispiel.Margin = New System.Windows.Forms.Padding(2)
        Me.bnTableBeispiel.Name = "bnTableBeispiel"
        Me.bnTableBeispiel.Size = New System.Drawing.Size(166, 22)
        Me.bnTableBeispiel.TabIndex = 12
        Me.bnTableBeispiel.Text = "Table-Suche"
        Me.bnTableBeispiel.UseVisualStyleBackColor = True
        '
        'bnFindBetreff
        '
        Me.bnFindBetreff.Location = New System.Drawing.Point(19, 24)
        Me.bnFindBetreff.Margin = New System.Windows.Forms.Padding(2)
        Me.bnFindBetreff.Name = "bnFindBetreff"
        Me.bnFindBetreff.Size = New System.Drawing.Size(166, 22)
        Me.bnFindBetreff.TabIndex = 11
        Me.bnFindBetreff.Text = "Find nach Betreff"
        Me.bnFindBetreff.UseVisualStyleBackColor = True
        '
        'bnSearchUI
        '
        Me.bnSearchUI.Location = New System.Drawing.Point(19, 165)
        Me.bnSearchUI.Margin = New System.Windows.Forms.Padding(2)
        Me.bnSearchUI.Name = "bnSearchUI"
        Me.bnSearchUI.Size = New System.Drawing.Size(166, 22)
        Me.bnSearchUI.TabIndex = 10
        Me.bnSearchUI.Text = "Search-Dialog anzeigen"
        Me.bnSearchUI.UseVisualStyleBackColor = True
        '
        'bnSucheNachInhalt
        '
        Me.bnSucheNachInhalt.Location = New System.Drawing.Point(19, 141)
        Me.bnSucheNachInhalt.Margin = New System.Windows.Forms.Padding(2)
        Me.bnSucheNachInhalt.Name = "bnSucheNachInhalt"
        Me.bnSucheNachInhalt.Size = New System.Drawing.Size(166, 22)
        Me.bnSucheNachInhalt.TabIndex = 9
        Me.bnSucheNachInhalt.Text = "Suche nach Inhalt"
        Me.bnSucheNachInhalt.UseVisualStyleBackColor = True
        '
        'bnAnhaengeSuchen
        '
        Me.bnAnhaengeSuchen.Location = New System.Drawing.Point(19, 115)
        Me.bnAnhaengeSuchen.Margin = New System.Windows.Forms.Padding(2)
        Me.bnAnhaengeSuchen.Name = "bnAnhaengeSuchen"
        Me.bnAnhaengeSuchen.Size = New System.Drawing.Size(166, 22)
        Me.bnAnhaengeSuchen.TabIndex = 8
        Me.bnAnhaengeSuchen.Text = "Suche nach Anhängen"
        Me.bnAnhaengeSuchen.UseVisualStyleBackColor = True
        '
        'bnAdvancedSearchBeispiel
        '
        Me.bnAdvancedSearchBeispiel.Location = New System.Drawing.Point(19, 89)
        Me.bnAdvancedSearchBeispiel.Margin = New System.Windows.Forms.Padding(2)
        Me.bnAdvancedSearchBeispiel.Name = "bnAdvancedSearchBeispiel"
        Me.bnAdvancedSearchBeispiel.Size = New System.Drawing.Size(166, 22)
        Me.bnAdvancedSearchBeispiel.TabIndex = 7
        Me.bnAdvancedSearchBeispiel.Text = "AdvancedSearch"
        Me.bnAdvancedSearchBeispiel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.liAusgabe)
        Me.GroupBox3.Location = New System.Drawing.Point(14, 404)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(673, 108)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ausgabe"
        '
        'liAusgabe
        '
        Me.liAusgabe.FormattingEnabled = True
        Me.liAusgabe.ItemHeight = 15
        Me.liAusgabe.Location = New System.Drawing.Point(5, 20)
        Me.liAusgabe.Margin = New System.Windows.Forms.Padding(2)
        Me.liAusgabe.Name = "liAusgabe"
        Me.liAusgabe.Size = New System.Drawing.Size(642, 79)
        Me.liAusgabe.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.tbBetreff)
        Me.GroupBox4.Controls.Add(Me.bnSendMailEvent)
        Me.GroupBox4.Controls.Add(Me.bnSendMail)
        Me.GroupBox4.Controls.Add(Me.bnObjectGuardBeispiel)
        Me.GroupBox4.Controls.Add(Me.bnRecipientBeispiel)
        Me.GroupBox4.Location = New System.Drawing.Point(270, 11)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(219, 184)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Mail"
        '
        'bnSendMail
        '
        Me.bnSendMail.Location = New System.Drawing.Point(12, 19)
        Me.bnSendMail.Margin = New System.Windows.Forms.Padding(2)
        Me.bnSendMail.Name = "bnSendMail"
        Me.bnSendMail.Size = New System.Drawing.Size(159, 22)
        Me.bnSendMail.TabIndex = 3
        Me.bnSendMail.Text = "Send Mail"
        Me.bnSendMail.UseVisualStyleBackColor = True
        '
        'bnObjectGuardBeispiel
        '
        Me.bnObjectGuardBeispiel.Location = New System.Drawing.Point(12, 71)
        Me.bnObjectGuardBeispiel.Margin = New System.Windows.Forms.Padding(2)
        Me.bnObjectGuardBeispiel.Name = "bnObjectGuardBeispiel"
        Me.bnObjectGuardBeispiel.Size = New System.Drawing.Size(159, 22)
        Me.bnObjectGuardBeispiel.TabIndex = 2
        Me.bnObjectGuardBeispiel.Text = "ObjectGuard-Beispiel"
        Me.bnObjectGuardBeispiel.UseVisualStyleBackColor = True
        '
        'bnRecipientBeispiel
        '
        Me.bnRecipientBeispiel.Location = New System.Drawing.Point(12, 45)
        Me.bnRecipientBeispiel.Margin = New System.Windows.Forms.Padding(2)
        Me.bnRecipientBeispiel.Name = "bnRecipientBeispiel"
        Me.bnRecipientBeispiel.Size = New System.Drawing.Size(159, 22)
        Me.bnRecipientBeispiel.TabIndex = 1
        Me.bnRecipientBeispiel.Text = "Recipient-Beispiel"
        Me.bnRecipientBeispiel.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.bnTermineResctrict)
        Me.GroupBox5.Controls.Add(Me.bnFindTermine)
        Me.GroupBox5.Controls.Add(Me.bnTerminAnlegen)
        Me.GroupBox5.Location = New System.Drawing.Point(270, 199)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Size = New System.Drawing.Size(220, 114)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Termine"
        '
        'bnTermineResctrict
        '
        Me.bnTermineResctrict.Location = New System.Drawing.Point(10, 75)
        Me.bnTermineResctrict.Margin = New System.Windows.Forms.Padding(2)
        Me.bnTermineResctrict.Name = "bnTermineResctrict"
        Me.bnTermineResctrict.Size = New System.Drawing.Size(166, 22)
        Me.bnTermineResctrict.TabIndex = 9
        Me.bnTermineResctrict.Text = "Termine restrict"
        Me.bnTermineResctrict.UseVisualStyleBackColor = True
        '
        'bnFindTermine
        '
        Me.bnFindTermine.Location = New System.Drawing.Point(8, 47)
        Me.bnFindTermine.Margin = New System.Windows.Forms.Padding(2)
        Me.bnFindTermine.Name = "bnFindTermine"
        Me.bnFindTermine.Size = New System.Drawing.Size(166, 22)
        Me.bnFindTermine.TabIndex = 8
        Me.bnFindTermine.Text = "Termine finden"
        Me.bnFindTermine.UseVisualStyleBackColor = True
        '
        'bnTerminAnlegen
        '
        Me.bnTerminAnlegen.Location = New System.Drawing.Point(10, 18)
        Me.bnTerminAnlegen.Margin = New System.Windows.Forms.Padding(2)
        Me.bnTerminAnlegen.Name = "bnTerminAnlegen"
        Me.bnTerminAnlegen.Size = New System.Drawing.Size(166, 22)
        Me.bnTerminAnlegen.TabIndex = 7
        Me.bnTerminAnlegen.Text = "Termin anlegen"
        Me.bnTerminAnlegen.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.bnAufgabeSuchenTable)
        Me.GroupBox6.Controls.Add(Me.bnAufgabeSuchenFind)
        Me.GroupBox6.Controls.Add(Me.tbAufgabeSuchbegriff)
        Me.GroupBox6.Controls.Add(Me.bnAufgabeAnlegen)
        Me.GroupBox6.Location = New System.Drawing.Point(11, 246)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox6.Size = New System.Drawing.Size(220, 135)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Aufgaben"
        '
        'bnAufgabeSuchenTable
        '
        Me.bnAufgabeSuchenTable.Location = New System.Drawing.Point(6, 99)
        Me.bnAufgabeSuchenTable.Margin = New System.Windows.Forms.Padding(2)
        Me.bnAufgabeSuchenTable.Name = "bnAufgabeSuchenTable"
        Me.bnAufgabeSuchenTable.Size = New System.Drawing.Size(166, 22)
        Me.bnAufgabeSuchenTable.TabIndex = 9
        Me.bnAufgabeSuchenTable.Text = "Aufgabe suchen Table"
        Me.bnAufgabeSuchenTable.UseVisualStyleBackColor = True
        '
        'bnAufgabeSuchenFind
        '
        Me.bnAufgabeSuchenFind.Location = New System.Drawing.Point(6, 73)
        Me.bnAufgabeSuchenFind.Margin = New System.Windows.Forms.Padding(2)
        Me.bnAufgabeSuchenFind.Name = "bnAufgabeSuchenFind"
        Me.bnAufgabeSuchenFind.Size = New System.Drawing.Size(166, 22)
        Me.bnAufgabeSuchenFind.TabIndex = 8
        Me.bnAufgabeSuchenFind.Text = "Aufgabe suchen Find"
        Me.bnAufgabeSuchenFind.UseVisualStyleBackColor = True
        '
        'tbAufgabeSuchbegriff
        '
        Me.tbAufgabeSuchbegriff.Location = New System.Drawing.Point(6, 46)
        Me.tbAufgabeSuchbegriff.Name = "tbAufgabeSuchbegriff"
        Me.tbAufgabeSuchbegriff.Size = New System.Drawing.Size(164, 21)
        Me.tbAufgabeSuchbegriff.TabIndex = 7
        '
        'bnAufgabeAnlegen
        '
        Me.bnAufgabeAnlegen.Location = New System.Drawing.Point(4, 18)
        Me.bnAufgabeAnlegen.Margin = New System.Windows.Forms.Padding(2)
        Me.bnAufgabeAnlegen.Name = "bnAufgabeAnlegen"
        Me.bnAufgabeAnlegen.Size = New System.Drawing.Size(166, 22)
        Me.bnAufgabeAnlegen.TabIndex = 6
        Me.bnAufgabeAnlegen.Text = "Aufgabe anlegen"
        Me.bnAufgabeAnlegen.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.bnKontakteAuflisten)
        Me.GroupBox7.Controls.Add(Me.bnKontakteWordExport)
        Me.GroupBox7.Location = New System.Drawing.Point(530, 350)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox7.Size = New System.Drawing.Size(220, 83)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Kontakte"
        '
        'bnKontakteAuflisten
        '
        Me.bnKontakteAuflisten.Location = New System.Drawing.Point(6, 18)
        Me.bnKontakteAuflisten.Margin = New System.Windows.Forms.Padding(2)
        Me.bnKontakteAuflisten.Name = "bnKontakteAuflisten"
        Me.bnKontakteAuflisten.Size = New System.Drawing.Size(210, 22)
        Me.bnKontakteAuflisten.TabIndex = 7
        Me.bnKontakteAuflisten.Text = "Kontakte auflisten"
        Me.bnKontakteAuflisten.UseVisualStyleBackColor = True
        '
        'bnKontakteWordExport
        '
        Me.bnKontakteWordExport.Location = New System.Drawing.Point(4, 52)
        Me.bnKontakteWordExport.Margin = New System.Windows.Forms.Padding(2)
        Me.bnKontakteWordExport.Name = "bnKontakteWordExport"
        Me.bnKontakteWordExport.Size = New System.Drawing.Size(210, 22)
        Me.bnKontakteWordExport.TabIndex = 6
        Me.bnKontakteWordExport.Text = "Kontakte nach Word exportieren"
        Me.bnKontakteWordExport.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.bnNotizAnlegen)
        Me.GroupBox8.Location = New System.Drawing.Point(269, 317)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox8.Size = New System.Drawing.Size(220, 83)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Notizen"
        '
        'bnNotizAnlegen
        '
        Me.bnNotizAnlegen.Location = New System.Drawing.Point(13, 18)
        Me.bnNotizAnlegen.Margin = New System.Windows.Forms.Padding(2)
        Me.bnNotizAnlegen.Name = "bnNotizAnlegen"
        Me.bnNotizAnlegen.Size = New System.Drawing.Size(166, 22)
        Me.bnNotizAnlegen.TabIndex = 6
        Me.bnNotizAnlegen.Text = "Notiz anlegen"
        Me.bnNotizAnlegen.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.bnRegelAnlegen)
        Me.GroupBox9.Controls.Add(Me.bnRegelnAuflisten)
        Me.GroupBox9.Location = New System.Drawing.Point(517, 258)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox9.Size = New System.Drawing.Size(223, 83)
        Me.GroupBox9.TabIndex = 8
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Regeln"
        '
        'bnRegelAnlegen
        '
        Me.bnRegelAnlegen.Location = New System.Drawing.Point(19, 44)
        Me.bnRegelAnlegen.Margin = New System.Windows.Forms.Padding(2)
        Me.bnRegelAnlegen.Name = "bnRegelAnlegen"
        Me.bnRegelAnlegen.Size = New System.Drawing.Size(166, 22)
        Me.bnRegelAnlegen.TabIndex = 8
        Me.bnRegelAnlegen.Text = "Regel anlegen"
        Me.bnRegelAnlegen.UseVisualStyleBackColor = True
        '
        'bnRegelnAuflisten
        '
        Me.bnRegelnAuflisten.Location = New System.Drawing.Point(19, 18)
        Me.bnRegelnAuflisten.Margin = New System.Windows.Forms.Padding(2)
        Me.bnRegelnAuflisten.Name = "bnRegelnAuflisten"
        Me.bnRegelnAuflisten.Size = New System.Drawing.Size(166, 22)
        Me.bnRegelnAuflisten.TabIndex = 7
        Me.bnRegelnAuflisten.Text = "Regeln auflisten"
        Me.bnRegelnAuflisten.UseVisualStyleBackColor = True
        '
        'bnSendMailEvent
        '
        Me.bnSendMailEvent.Location = New System.Drawing.Point(12, 150)
        Me.bnSendMailEvent.Margin = New System.Windows.Forms.Padding(2)
        Me.bnSendMailEvent.Name = "bnSendMailEvent"
        Me.bnSendMailEvent.Size = New System.Drawing.Size(159, 22)
        Me.bnSendMailEvent.TabIndex = 4
        Me.bnSendMailEvent.Text = "Send Mail mit Event"
        Me.bnSendMailEvent.UseVisualStyleBackColor = True
        '
        'tbBetreff
        '
        Me.tbBetreff.Location = New System.Drawing.Point(12, 124)
        Me.tbBetreff.Name = "tbBetreff"
        Me.tbBetreff.Size = New System.Drawing.Size(159, 21)
        Me.tbBetreff.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Betreff:"
        '
        'bnAdvancedSearchEvent
        '
        Me.bnAdvancedSearchEvent.Location = New System.Drawing.Point(19, 198)
        Me.bnAdvancedSearchEvent.Margin = New System.Windows.Forms.Padding(2)
        Me.bnAdvancedSearchEvent.Name = "bnAdvancedSearchEvent"
        Me.bnAdvancedSearchEvent.Size = New System.Drawing.Size(166, 22)
        Me.bnAdvancedSearchEvent.TabIndex = 13
        Me.bnAdvancedSearchEvent.Text = "AdvancedSearch-Event"
        Me.bnAdvancedSearchEvent.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 532)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Kapitel 8 - Outlook-Automatisierungsbeispiele"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents bnBackupStore As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents liAusgabe As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents bnRecipientBeispiel As System.Windows.Forms.Button
    Friend WithEvents bnObjectGuardBeispiel As System.Windows.Forms.Button
    Friend WithEvents bnPSTAuflisten As System.Windows.Forms.Button
    Friend WithEvents bnKontenAuflisten As System.Windows.Forms.Button
    Friend WithEvents bnPosteingangAuflisten As System.Windows.Forms.Button
    Friend WithEvents bnInspectorBeispiel As System.Windows.Forms.Button
    Friend WithEvents bnExplorerBeispiel As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents bnAufgabeAnlegen As System.Windows.Forms.Button
    Friend WithEvents bnAufgabeSuchenTable As System.Windows.Forms.Button
    Friend WithEvents bnAufgabeSuchenFind As System.Windows.Forms.Button
    Friend WithEvents tbAufgabeSuchbegriff As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents bnKontakteWordExport As System.Windows.Forms.Button
    Friend WithEvents bnKontakteAuflisten As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents bnNotizAnlegen As System.Windows.Forms.Button
    Friend WithEvents bnAdvancedSearchBeispiel As System.Windows.Forms.Button
    Friend WithEvents bnTerminAnlegen As System.Windows.Forms.Button
    Friend WithEvents bnSendMail As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents bnRegelnAuflisten As System.Windows.Forms.Button
    Friend WithEvents bnRegelAnlegen As System.Windows.Forms.Button
    Friend WithEvents bnViewsAuflisten As System.Windows.Forms.Button
    Friend WithEvents bnAnhaengeSuchen As System.Windows.Forms.Button
    Friend WithEvents bnSucheNachInhalt As System.Windows.Forms.Button
    Friend WithEvents bnSearchUI As System.Windows.Forms.Button
    Friend WithEvents bnFindBetreff As System.Windows.Forms.Button
    Friend WithEvents bnFindTermine As System.Windows.Forms.Button
    Friend WithEvents bnTermineResctrict As System.Windows.Forms.Button
    Friend WithEvents bnTableBeispiel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbBetreff As System.Windows.Forms.TextBox
    Friend WithEvents bnSendMailEvent As System.Windows.Forms.Button
    Friend WithEvents bnAdvancedSearchEvent As System.Windows.Forms.Button

End Class

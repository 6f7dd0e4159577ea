<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formMain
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMain))
        Me.lblSource = New System.Windows.Forms.Label()
        Me.lblDest = New System.Windows.Forms.Label()
        Me.txtSource = New System.Windows.Forms.TextBox()
        Me.txtDest = New System.Windows.Forms.TextBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.link = New System.Windows.Forms.LinkLabel()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFile_Avvia = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFile_Esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuLangItalian = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuLangEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOpzioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.chk1ConservativeMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.chk2ForcedMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.chk4IgnoreErrors = New System.Windows.Forms.ToolStripMenuItem()
        Me.chk5DisableAttribControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAbout_Fsyncgui = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAbout_Fsync = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnDest = New System.Windows.Forms.Button()
        Me.btnSource = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsChk1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsChk2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsChk4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsChk5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSource
        '
        Me.lblSource.Location = New System.Drawing.Point(12, 35)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(145, 23)
        Me.lblSource.TabIndex = 0
        Me.lblSource.Text = "lblSource"
        Me.lblSource.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDest
        '
        Me.lblDest.Location = New System.Drawing.Point(12, 58)
        Me.lblDest.Name = "lblDest"
        Me.lblDest.Size = New System.Drawing.Size(145, 23)
        Me.lblDest.TabIndex = 1
        Me.lblDest.Text = "lblDest"
        Me.lblDest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSource
        '
        Me.txtSource.Location = New System.Drawing.Point(162, 37)
        Me.txtSource.Name = "txtSource"
        Me.txtSource.Size = New System.Drawing.Size(190, 20)
        Me.txtSource.TabIndex = 2
        '
        'txtDest
        '
        Me.txtDest.Location = New System.Drawing.Point(162, 60)
        Me.txtDest.Name = "txtDest"
        Me.txtDest.Size = New System.Drawing.Size(190, 20)
        Me.txtDest.TabIndex = 3
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(12, 98)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(86, 22)
        Me.btnStart.TabIndex = 9
        Me.btnStart.Text = "btnStart"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'link
        '
        Me.link.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.link.AutoSize = True
        Me.link.Location = New System.Drawing.Point(293, 110)
        Me.link.Name = "link"
        Me.link.Size = New System.Drawing.Size(109, 13)
        Me.link.TabIndex = 12
        Me.link.TabStop = True
        Me.link.Text = "www.sampleblog.example"
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile, Me.menuLanguage, Me.menuOpzioni, Me.menuAbout})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(399, 24)
        Me.MenuStrip.TabIndex = 13
        Me.MenuStrip.Text = "menu"
        '
        'menuFile
        '
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile_Avvia, Me.menuFile_Esci})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(35, 20)
        Me.menuFile.Text = "&File"
        '
        'menuFile_Avvia
        '
        Me.menuFile_Avvia.Image = CType(resources.GetObject("menuFile_Avvia.Image"), System.Drawing.Image)
        Me.menuFile_Avvia.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuFile_Avvia.Name = "menuFile_Avvia"
        Me.menuFile_Avvia.Size = New System.Drawing.Size(192, 22)
        Me.menuFile_Avvia.Text = "&Avvia sincronizzazione"
        '
        'menuFile_Esci
        '
        Me.menuFile_Esci.Image = My.Resources.Resources.esc
        Me.menuFile_Esci.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuFile_Esci.Name = "menuFile_Esci"
        Me.menuFile_Esci.Size = New System.Drawing.Size(192, 22)
        Me.menuFile_Esci.Text = "&Esci"
        '
        'menuLanguage
        '
        Me.menuLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuLangItalian, Me.menuLangEnglish})
        Me.menuLanguage.Name = "menuLanguage"
        Me.menuLanguage.Size = New System.Drawing.Size(50, 20)
        Me.menuLanguage.Text = "Lingua"
        '
        'menuLangItalian
        '
        Me.menuLangItalian.Image = My.Resources.Resources.it
        Me.menuLangItalian.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuLangItalian.Name = "menuLangItalian"
        Me.menuLangItalian.Size = New System.Drawing.Size(121, 22)
        Me.menuLangItalian.Text = "Italiano"
        '
        'menuLangEnglish
        '
        Me.menuLangEnglish.Image = My.Resources.Resources.en
        Me.menuLangEnglish.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuLangEnglish.Name = "menuLangEnglish"
        Me.menuLangEnglish.Size = New System.Drawing.Size(121, 22)
        Me.menuLangEnglish.Text = "English"
        '
        'menuOpzioni
        '
        Me.menuOpzioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.chk1ConservativeMode, Me.chk2ForcedMode, Me.chk4IgnoreErrors, Me.chk5DisableAttribControl})
        Me.menuOpzioni.Name = "menuOpzioni"
        Me.menuOpzioni.Size = New System.Drawing.Size(54, 20)
        Me.menuOpzioni.Text = "&Opzioni"
        '
        'chk1ConservativeMode
        '
        Me.chk1ConservativeMode.Name = "chk1ConservativeMode"
        Me.chk1ConservativeMode.Size = New System.Drawing.Size(212, 22)
        Me.chk1ConservativeMode.Text = "&Modalità conservativa"
        '
        'chk2ForcedMode
        '
        Me.chk2ForcedMode.Name = "chk2ForcedMode"
        Me.chk2ForcedMode.Size = New System.Drawing.Size(212, 22)
        Me.chk2ForcedMode.Text = "Mo&dalità forzata"
        '
        'chk4IgnoreErrors
        '
        Me.chk4IgnoreErrors.Name = "chk4IgnoreErrors"
        Me.chk4IgnoreErrors.Size = New System.Drawing.Size(212, 22)
        Me.chk4IgnoreErrors.Text = "&Ignora errori"
        '
        'chk5DisableAttribControl
        '
        Me.chk5DisableAttribControl.Name = "chk5DisableAttribControl"
        Me.chk5DisableAttribControl.Size = New System.Drawing.Size(212, 22)
        Me.chk5DisableAttribControl.Text = "&Disabilita controllo attributi"
        '
        'menuAbout
        '
        Me.menuAbout.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuAbout_Fsyncgui, Me.menuAbout_Fsync})
        Me.menuAbout.Name = "menuAbout"
        Me.menuAbout.Size = New System.Drawing.Size(24, 20)
        Me.menuAbout.Text = "?"
        '
        'menuAbout_Fsyncgui
        '
        Me.menuAbout_Fsyncgui.Image = My.Resources.Resources.help
        Me.menuAbout_Fsyncgui.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuAbout_Fsyncgui.Name = "menuAbout_Fsyncgui"
        Me.menuAbout_Fsyncgui.Size = New System.Drawing.Size(163, 22)
        Me.menuAbout_Fsyncgui.Text = "&Info su SincroFF"
        '
        'menuAbout_Fsync
        '
        Me.menuAbout_Fsync.Image = My.Resources.Resources.help
        Me.menuAbout_Fsync.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuAbout_Fsync.Name = "menuAbout_Fsync"
        Me.menuAbout_Fsync.Size = New System.Drawing.Size(163, 22)
        Me.menuAbout_Fsync.Text = "I&nfo su FSync"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(104, 98)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(86, 22)
        Me.btnExit.TabIndex = 14
        Me.btnExit.Text = "btnExit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnDest
        '
        Me.btnDest.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDest.Location = New System.Drawing.Point(358, 60)
        Me.btnDest.Name = "btnDest"
        Me.btnDest.Size = New System.Drawing.Size(29, 21)
        Me.btnDest.TabIndex = 5
        Me.btnDest.Text = "..."
        Me.btnDest.UseVisualStyleBackColor = True
        '
        'btnSource
        '
        Me.btnSource.BackColor = System.Drawing.SystemColors.Control
        Me.btnSource.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSource.Location = New System.Drawing.Point(358, 36)
        Me.btnSource.Name = "btnSource"
        Me.btnSource.Size = New System.Drawing.Size(29, 21)
        Me.btnSource.TabIndex = 4
        Me.btnSource.Text = "..."
        Me.btnSource.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsChk1, Me.tsChk2, Me.tsChk4, Me.tsChk5})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 125)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(399, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 15
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsChk1
        '
        Me.tsChk1.AutoSize = False
        Me.tsChk1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsChk1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsChk1.Name = "tsChk1"
        Me.tsChk1.Size = New System.Drawing.Size(14, 17)
        Me.tsChk1.Text = "C"
        '
        'tsChk2
        '
        Me.tsChk2.AutoSize = False
        Me.tsChk2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsChk2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsChk2.Name = "tsChk2"
        Me.tsChk2.Size = New System.Drawing.Size(13, 17)
        Me.tsChk2.Text = "F"
        '
        'tsChk4
        '
        Me.tsChk4.AutoSize = False
        Me.tsChk4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsChk4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsChk4.Name = "tsChk4"
        Me.tsChk4.Size = New System.Drawing.Size(14, 17)
        Me.tsChk4.Text = "K"
        '
        'tsChk5
        '
        Me.tsChk5.AutoSize = False
        Me.tsChk5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsChk5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsChk5.Name = "tsChk5"
        Me.tsChk5.Size = New System.Drawing.Size(22, 17)
        Me.tsChk5.Text = "AC"
        '
        'formMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 147)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.link)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnDest)
        Me.Controls.Add(Me.btnSource)
        Me.Controls.Add(Me.txtDest)
        Me.Controls.Add(Me.txtSource)
        Me.Controls.Add(Me.lblDest)
        Me.Controls.Add(Me.lblSource)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.MaximizeBox = False
        Me.Name = "formMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "formMain"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents lblDest As System.Windows.Forms.Label
    Friend WithEvents txtSource As System.Windows.Forms.TextBox
    Friend WithEvents txtDest As System.Windows.Forms.TextBox
    Friend WithEvents btnSource As System.Windows.Forms.Button
    Friend WithEvents btnDest As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents link As System.Windows.Forms.LinkLabel
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents menuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFile_Avvia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFile_Esci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuOpzioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk1ConservativeMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk2ForcedMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk4IgnoreErrors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAbout_Fsyncgui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAbout_Fsync As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents menuLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuLangItalian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuLangEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk5DisableAttribControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsChk1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsChk2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsChk4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsChk5 As System.Windows.Forms.ToolStripStatusLabel

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstStatus As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtHelpNote As System.Windows.Forms.TextBox
    Friend WithEvents lblHelpNote As System.Windows.Forms.Label
    Friend WithEvents txtHelpTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblHelpTitle As System.Windows.Forms.Label
    Friend WithEvents barInfo As System.Windows.Forms.StatusBar
    Friend WithEvents pnlStatus1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlStatus2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlStatus3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlStatus4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlStatus5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lnkTutorial As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHelp))
        Me.lstStatus = New System.Windows.Forms.ListBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtHelpTitle = New System.Windows.Forms.TextBox()
        Me.txtHelpNote = New System.Windows.Forms.TextBox()
        Me.lblHelpTitle = New System.Windows.Forms.Label()
        Me.lblHelpNote = New System.Windows.Forms.Label()
        Me.barInfo = New System.Windows.Forms.StatusBar()
        Me.pnlName = New System.Windows.Forms.StatusBarPanel()
        Me.pnlStatus1 = New System.Windows.Forms.StatusBarPanel()
        Me.pnlStatus2 = New System.Windows.Forms.StatusBarPanel()
        Me.pnlStatus3 = New System.Windows.Forms.StatusBarPanel()
        Me.pnlStatus4 = New System.Windows.Forms.StatusBarPanel()
        Me.pnlStatus5 = New System.Windows.Forms.StatusBarPanel()
        Me.lnkTutorial = New System.Windows.Forms.LinkLabel()
        CType(Me.pnlName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlStatus1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlStatus2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlStatus3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlStatus4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlStatus5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstStatus
        '
        Me.lstStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstStatus.Location = New System.Drawing.Point(16, 392)
        Me.lstStatus.Name = "lstStatus"
        Me.lstStatus.Size = New System.Drawing.Size(240, 4)
        Me.lstStatus.TabIndex = 2
        Me.lstStatus.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(552, 392)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'txtHelpTitle
        '
        Me.txtHelpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHelpTitle.Location = New System.Drawing.Point(8, 24)
        Me.txtHelpTitle.MaxLength = 200
        Me.txtHelpTitle.Multiline = True
        Me.txtHelpTitle.Name = "txtHelpTitle"
        Me.txtHelpTitle.ReadOnly = True
        Me.txtHelpTitle.Size = New System.Drawing.Size(616, 112)
        Me.txtHelpTitle.TabIndex = 0
        Me.txtHelpTitle.Text = ""
        '
        'txtHelpNote
        '
        Me.txtHelpNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHelpNote.Location = New System.Drawing.Point(8, 160)
        Me.txtHelpNote.MaxLength = 2000
        Me.txtHelpNote.Multiline = True
        Me.txtHelpNote.Name = "txtHelpNote"
        Me.txtHelpNote.ReadOnly = True
        Me.txtHelpNote.Size = New System.Drawing.Size(616, 224)
        Me.txtHelpNote.TabIndex = 1
        Me.txtHelpNote.Text = ""
        '
        'lblHelpTitle
        '
        Me.lblHelpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHelpTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblHelpTitle.Name = "lblHelpTitle"
        Me.lblHelpTitle.Size = New System.Drawing.Size(616, 16)
        Me.lblHelpTitle.TabIndex = 163
        Me.lblHelpTitle.Text = "Overview"
        '
        'lblHelpNote
        '
        Me.lblHelpNote.Location = New System.Drawing.Point(8, 144)
        Me.lblHelpNote.Name = "lblHelpNote"
        Me.lblHelpNote.Size = New System.Drawing.Size(608, 16)
        Me.lblHelpNote.TabIndex = 164
        Me.lblHelpNote.Text = "Detail"
        '
        'barInfo
        '
        Me.barInfo.Location = New System.Drawing.Point(0, 424)
        Me.barInfo.Name = "barInfo"
        Me.barInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlName, Me.pnlStatus1, Me.pnlStatus2, Me.pnlStatus3, Me.pnlStatus4, Me.pnlStatus5})
        Me.barInfo.ShowPanels = True
        Me.barInfo.Size = New System.Drawing.Size(632, 22)
        Me.barInfo.TabIndex = 165
        Me.barInfo.Text = "Info"
        '
        'pnlName
        '
        Me.pnlName.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlName.Width = 566
        '
        'pnlStatus1
        '
        Me.pnlStatus1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlStatus1.Width = 10
        '
        'pnlStatus2
        '
        Me.pnlStatus2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlStatus2.Width = 10
        '
        'pnlStatus3
        '
        Me.pnlStatus3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlStatus3.Width = 10
        '
        'pnlStatus4
        '
        Me.pnlStatus4.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlStatus4.Width = 10
        '
        'pnlStatus5
        '
        Me.pnlStatus5.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.pnlStatus5.Width = 10
        '
        'lnkTutorial
        '
        Me.lnkTutorial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkTutorial.Location = New System.Drawing.Point(448, 400)
        Me.lnkTutorial.Name = "lnkTutorial"
        Me.lnkTutorial.Size = New System.Drawing.Size(88, 16)
        Me.lnkTutorial.TabIndex = 166
        Me.lnkTutorial.TabStop = True
        Me.lnkTutorial.Text = "Tutorial"
        '
        'frmHelp
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.Controls.Add(Me.lnkTutorial)
        Me.Controls.Add(Me.barInfo)
        Me.Controls.Add(Me.lblHelpNote)
        Me.Controls.Add(Me.lblHelpTitle)
        Me.Controls.Add(Me.txtHelpNote)
        Me.Controls.Add(Me.txtHelpTitle)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lstStatus)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(640, 473)
        Me.Name = "frmHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help"
        CType(Me.pnlName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStatus1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStatus2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStatus3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStatus4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlStatus5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

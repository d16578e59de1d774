Namespace Forms.Schedule
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSchedule_Single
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSchedule_Single))
        Me.cmbPeriod = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbRemindersDay = New System.Windows.Forms.ComboBox
        Me.chkReminders = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSite = New xPlanToolkit.Windows.Form.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtReason = New xPlanToolkit.Windows.Form.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbName = New xPlanToolkit.Windows.Form.ComboBox
        Me.txtName = New xPlanToolkit.Windows.Form.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtHourTo = New xPlanToolkit.Windows.Form.MaskedTextBox
        Me.txtHourFrom = New xPlanToolkit.Windows.Form.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmbDate = New xPlanToolkit.Windows.Form.DateTimePicker
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbPeriod
        '
        Me.cmbPeriod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPeriod.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPeriod.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Items.AddRange(New Object() {"Disponibile", "Provvisorio", "Occupato", "Fuori sede"})
        Me.cmbPeriod.Location = New System.Drawing.Point(255, 197)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(177, 21)
        Me.cmbPeriod.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(203, 201)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Periodo:"
        '
        'cmbRemindersDay
        '
        Me.cmbRemindersDay.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbRemindersDay.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbRemindersDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRemindersDay.Enabled = False
        Me.cmbRemindersDay.FormattingEnabled = True
        Me.cmbRemindersDay.Location = New System.Drawing.Point(78, 197)
        Me.cmbRemindersDay.Name = "cmbRemindersDay"
        Me.cmbRemindersDay.Size = New System.Drawing.Size(119, 21)
        Me.cmbRemindersDay.TabIndex = 7
        '
        'chkReminders
        '
        Me.chkReminders.AutoSize = True
        Me.chkReminders.Location = New System.Drawing.Point(57, 200)
        Me.chkReminders.Name = "chkReminders"
        Me.chkReminders.Size = New System.Drawing.Size(15, 14)
        Me.chkReminders.TabIndex = 6
        Me.chkReminders.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 201)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Prom.:"
        '
        'txtSite
        '
        Me.txtSite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSite.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtSite.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtSite.Location = New System.Drawing.Point(55, 171)
        Me.txtSite.Name = "txtSite"
        Me.txtSite.Size = New System.Drawing.Size(377, 20)
        Me.txtSite.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 174)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Luogo:"
        '
        'txtReason
        '
        Me.txtReason.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReason.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtReason.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtReason.Location = New System.Drawing.Point(56, 107)
        Me.txtReason.Multiline = True
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(376, 58)
        Me.txtReason.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Oggetto:"
        '
        'cmbName
        '
        Me.cmbName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbName.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cmbName.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.cmbName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbName.FormattingEnabled = True
        Me.cmbName.Location = New System.Drawing.Point(55, 54)
        Me.cmbName.Name = "cmbName"
        Me.cmbName.Size = New System.Drawing.Size(215, 21)
        Me.cmbName.TabIndex = 2
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtName.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtName.Location = New System.Drawing.Point(55, 81)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(377, 20)
        Me.txtName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Nome:"
        '
        'txtHourTo
        '
        Me.txtHourTo.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtHourTo.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtHourTo.Location = New System.Drawing.Point(137, 28)
        Me.txtHourTo.Mask = "00:00"
        Me.txtHourTo.Name = "txtHourTo"
        Me.txtHourTo.Size = New System.Drawing.Size(39, 20)
        Me.txtHourTo.TabIndex = 1
        Me.txtHourTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHourTo.ValidatingType = GetType(Date)
        '
        'txtHourFrom
        '
        Me.txtHourFrom.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtHourFrom.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.txtHourFrom.Location = New System.Drawing.Point(55, 28)
        Me.txtHourFrom.Mask = "00:00"
        Me.txtHourFrom.Name = "txtHourFrom"
        Me.txtHourFrom.Size = New System.Drawing.Size(39, 20)
        Me.txtHourFrom.TabIndex = 0
        Me.txtHourFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHourFrom.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(114, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "A:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Da:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.cmbDate)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 228)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(437, 30)
        Me.Panel1.TabIndex = 35
        '
        'cmbDate
        '
        Me.cmbDate.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cmbDate.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.cmbDate.Location = New System.Drawing.Point(4, 5)
        Me.cmbDate.Name = "cmbDate"
        Me.cmbDate.Size = New System.Drawing.Size(200, 20)
        Me.cmbDate.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(437, 25)
        Me.ToolStrip1.TabIndex = 36
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSave
        '
        Me.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSave.Image = My.Resources.Resources.Save1
        Me.btnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(23, 22)
        Me.btnSave.Text = "Salva"
        '
        'frmSchedule_Single
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 258)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmbPeriod)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbRemindersDay)
        Me.Controls.Add(Me.chkReminders)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtSite)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtReason)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtHourTo)
        Me.Controls.Add(Me.txtHourFrom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSchedule_Single"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appuntamento"
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbRemindersDay As System.Windows.Forms.ComboBox
    Friend WithEvents chkReminders As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSite As xPlanToolkit.Windows.Form.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtReason As xPlanToolkit.Windows.Form.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbName As xPlanToolkit.Windows.Form.ComboBox
    Friend WithEvents txtName As xPlanToolkit.Windows.Form.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtHourTo As xPlanToolkit.Windows.Form.MaskedTextBox
    Friend WithEvents txtHourFrom As xPlanToolkit.Windows.Form.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbDate As xPlanToolkit.Windows.Form.DateTimePicker
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
End Class
End Namespace

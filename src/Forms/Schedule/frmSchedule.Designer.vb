Namespace Forms.Schedule
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSchedule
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSchedule))
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.btnModify = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.ssMain = New System.Windows.Forms.StatusStrip
        Me.lblScheduleCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblScheduleExpiredCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.DGW_Schedule = New System.Windows.Forms.DataGridView
        Me.IdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnImage = New System.Windows.Forms.DataGridViewImageColumn
        Me.HourFrom = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HourFromDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HourToDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Reason = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SiteDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RemindersDayDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PeriodDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuSchedule = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnNewContext = New System.Windows.Forms.ToolStripMenuItem
        Me.btnModifyContext = New System.Windows.Forms.ToolStripMenuItem
        Me.btnDeleteContext = New System.Windows.Forms.ToolStripMenuItem
        Me.BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DGW_Schedule_Expired = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblDateFrom = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlSchedule_Expired = New System.Windows.Forms.Panel
        Me.pnlSchedule = New System.Windows.Forms.Panel
        Me.lblDateTo = New System.Windows.Forms.Label
        Me.cmbDateTo = New xPlanToolkit.Windows.Form.DateTimePicker
        Me.cmbStep = New xPlanToolkit.Windows.Form.ComboBox
        Me.btnDayNext = New System.Windows.Forms.Button
        Me.btnDayPrevious = New System.Windows.Forms.Button
        Me.cmbDateFrom = New xPlanToolkit.Windows.Form.DateTimePicker
        Me.tsMain.SuspendLayout()
        Me.ssMain.SuspendLayout()
        CType(Me.DGW_Schedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuSchedule.SuspendLayout()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGW_Schedule_Expired, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSchedule_Expired.SuspendLayout()
        Me.pnlSchedule.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.btnModify, Me.btnDelete})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(771, 25)
        Me.tsMain.TabIndex = 8
        Me.tsMain.Text = "ToolStrip1"
        '
        'btnNew
        '
        Me.btnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNew.Image = My.Resources.Resources.Add
        Me.btnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(23, 22)
        Me.btnNew.Text = "ToolStripButton1"
        Me.btnNew.ToolTipText = "Nuovo (F3)"
        '
        'btnModify
        '
        Me.btnModify.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnModify.Image = My.Resources.Resources.Edit
        Me.btnModify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(23, 22)
        Me.btnModify.ToolTipText = "Modifica una riga (F2)"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = My.Resources.Resources.delete
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.ToolTipText = "Elimina una riga"
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblScheduleCount, Me.lblScheduleExpiredCount})
        Me.ssMain.Location = New System.Drawing.Point(0, 551)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(771, 22)
        Me.ssMain.TabIndex = 9
        Me.ssMain.Text = "StatusStrip1"
        '
        'lblScheduleCount
        '
        Me.lblScheduleCount.Name = "lblScheduleCount"
        Me.lblScheduleCount.Size = New System.Drawing.Size(96, 17)
        Me.lblScheduleCount.Text = "Appuntamenti: 0"
        Me.lblScheduleCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblScheduleExpiredCount
        '
        Me.lblScheduleExpiredCount.Name = "lblScheduleExpiredCount"
        Me.lblScheduleExpiredCount.Size = New System.Drawing.Size(660, 17)
        Me.lblScheduleExpiredCount.Spring = True
        Me.lblScheduleExpiredCount.Text = "Imminenti: 0"
        Me.lblScheduleExpiredCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGW_Schedule
        '
        Me.DGW_Schedule.AllowUserToAddRows = False
        Me.DGW_Schedule.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DGW_Schedule.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGW_Schedule.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGW_Schedule.AutoGenerateColumns = False
        Me.DGW_Schedule.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGW_Schedule.BackgroundColor = System.Drawing.Color.White
        Me.DGW_Schedule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGW_Schedule.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdDataGridViewTextBoxColumn, Me.ColumnImage, Me.HourFrom, Me.HourFromDataGridViewTextBoxColumn, Me.HourToDataGridViewTextBoxColumn, Me.NameDataGridViewTextBoxColumn, Me.Reason, Me.SiteDataGridViewTextBoxColumn, Me.RemindersDayDataGridViewTextBoxColumn, Me.PeriodDataGridViewTextBoxColumn})
        Me.DGW_Schedule.ContextMenuStrip = Me.ContextMenuSchedule
        Me.DGW_Schedule.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DGW_Schedule.DataSource = Me.BindingSource
        Me.DGW_Schedule.GridColor = System.Drawing.SystemColors.Control
        Me.DGW_Schedule.Location = New System.Drawing.Point(6, 32)
        Me.DGW_Schedule.MultiSelect = False
        Me.DGW_Schedule.Name = "DGW_Schedule"
        Me.DGW_Schedule.ReadOnly = True
        Me.DGW_Schedule.RowHeadersVisible = False
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGW_Schedule.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGW_Schedule.RowTemplate.Height = 44
        Me.DGW_Schedule.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGW_Schedule.ShowCellErrors = False
        Me.DGW_Schedule.ShowCellToolTips = False
        Me.DGW_Schedule.ShowEditingIcon = False
        Me.DGW_Schedule.ShowRowErrors = False
        Me.DGW_Schedule.Size = New System.Drawing.Size(758, 325)
        Me.DGW_Schedule.TabIndex = 3
        '
        'IdDataGridViewTextBoxColumn
        '
        Me.IdDataGridViewTextBoxColumn.DataPropertyName = "Id"
        Me.IdDataGridViewTextBoxColumn.HeaderText = "Id"
        Me.IdDataGridViewTextBoxColumn.Name = "IdDataGridViewTextBoxColumn"
        Me.IdDataGridViewTextBoxColumn.ReadOnly = True
        Me.IdDataGridViewTextBoxColumn.Visible = False
        '
        'ColumnImage
        '
        Me.ColumnImage.HeaderText = ""
        Me.ColumnImage.Image = My.Resources.Resources.Calendar
        Me.ColumnImage.Name = "ColumnImage"
        Me.ColumnImage.ReadOnly = True
        Me.ColumnImage.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnImage.Width = 20
        '
        'HourFrom
        '
        Me.HourFrom.DataPropertyName = "HourFrom"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "d"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.HourFrom.DefaultCellStyle = DataGridViewCellStyle9
        Me.HourFrom.HeaderText = "Data"
        Me.HourFrom.Name = "HourFrom"
        Me.HourFrom.ReadOnly = True
        Me.HourFrom.Width = 70
        '
        'HourFromDataGridViewTextBoxColumn
        '
        Me.HourFromDataGridViewTextBoxColumn.DataPropertyName = "HourFrom"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = "t"
        DataGridViewCellStyle10.NullValue = "07.00"
        Me.HourFromDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.HourFromDataGridViewTextBoxColumn.HeaderText = "Da"
        Me.HourFromDataGridViewTextBoxColumn.Name = "HourFromDataGridViewTextBoxColumn"
        Me.HourFromDataGridViewTextBoxColumn.ReadOnly = True
        Me.HourFromDataGridViewTextBoxColumn.Width = 40
        '
        'HourToDataGridViewTextBoxColumn
        '
        Me.HourToDataGridViewTextBoxColumn.DataPropertyName = "HourTo"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "t"
        DataGridViewCellStyle11.NullValue = "08.00"
        Me.HourToDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.HourToDataGridViewTextBoxColumn.HeaderText = "A"
        Me.HourToDataGridViewTextBoxColumn.Name = "HourToDataGridViewTextBoxColumn"
        Me.HourToDataGridViewTextBoxColumn.ReadOnly = True
        Me.HourToDataGridViewTextBoxColumn.Width = 40
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Nome"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        Me.NameDataGridViewTextBoxColumn.Width = 150
        '
        'Reason
        '
        Me.Reason.DataPropertyName = "Reason"
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Reason.DefaultCellStyle = DataGridViewCellStyle13
        Me.Reason.HeaderText = "Oggetto"
        Me.Reason.Name = "Reason"
        Me.Reason.ReadOnly = True
        Me.Reason.Width = 200
        '
        'SiteDataGridViewTextBoxColumn
        '
        Me.SiteDataGridViewTextBoxColumn.DataPropertyName = "Site"
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SiteDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.SiteDataGridViewTextBoxColumn.HeaderText = "Luogo"
        Me.SiteDataGridViewTextBoxColumn.Name = "SiteDataGridViewTextBoxColumn"
        Me.SiteDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RemindersDayDataGridViewTextBoxColumn
        '
        Me.RemindersDayDataGridViewTextBoxColumn.DataPropertyName = "RemindersDayDescription"
        Me.RemindersDayDataGridViewTextBoxColumn.HeaderText = "Promemoria"
        Me.RemindersDayDataGridViewTextBoxColumn.Name = "RemindersDayDataGridViewTextBoxColumn"
        Me.RemindersDayDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PeriodDataGridViewTextBoxColumn
        '
        Me.PeriodDataGridViewTextBoxColumn.DataPropertyName = "Period"
        Me.PeriodDataGridViewTextBoxColumn.HeaderText = "Periodo"
        Me.PeriodDataGridViewTextBoxColumn.Name = "PeriodDataGridViewTextBoxColumn"
        Me.PeriodDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ContextMenuSchedule
        '
        Me.ContextMenuSchedule.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNewContext, Me.btnModifyContext, Me.btnDeleteContext})
        Me.ContextMenuSchedule.Name = "ContextMenuSchedule"
        Me.ContextMenuSchedule.Size = New System.Drawing.Size(122, 70)
        '
        'btnNewContext
        '
        Me.btnNewContext.Image = My.Resources.Resources.Add
        Me.btnNewContext.Name = "btnNewContext"
        Me.btnNewContext.Size = New System.Drawing.Size(121, 22)
        Me.btnNewContext.Text = "Nuova"
        '
        'btnModifyContext
        '
        Me.btnModifyContext.Image = My.Resources.Resources.Edit
        Me.btnModifyContext.Name = "btnModifyContext"
        Me.btnModifyContext.Size = New System.Drawing.Size(121, 22)
        Me.btnModifyContext.Text = "Modifica"
        '
        'btnDeleteContext
        '
        Me.btnDeleteContext.Image = My.Resources.Resources.delete
        Me.btnDeleteContext.Name = "btnDeleteContext"
        Me.btnDeleteContext.Size = New System.Drawing.Size(121, 22)
        Me.btnDeleteContext.Text = "Elimina"
        '
        'BindingSource
        '
        Me.BindingSource.DataMember = "Schedule"
        Me.BindingSource.DataSource = GetType(PeopleLibrary.Data.Common)
        '
        'DGW_Schedule_Expired
        '
        Me.DGW_Schedule_Expired.AllowUserToAddRows = False
        Me.DGW_Schedule_Expired.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DGW_Schedule_Expired.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DGW_Schedule_Expired.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGW_Schedule_Expired.AutoGenerateColumns = False
        Me.DGW_Schedule_Expired.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGW_Schedule_Expired.BackgroundColor = System.Drawing.Color.White
        Me.DGW_Schedule_Expired.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGW_Schedule_Expired.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewImageColumn1, Me.Data, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.DGW_Schedule_Expired.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DGW_Schedule_Expired.DataSource = Me.BindingSource
        Me.DGW_Schedule_Expired.GridColor = System.Drawing.SystemColors.Control
        Me.DGW_Schedule_Expired.Location = New System.Drawing.Point(6, 17)
        Me.DGW_Schedule_Expired.MultiSelect = False
        Me.DGW_Schedule_Expired.Name = "DGW_Schedule_Expired"
        Me.DGW_Schedule_Expired.ReadOnly = True
        Me.DGW_Schedule_Expired.RowHeadersVisible = False
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGW_Schedule_Expired.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGW_Schedule_Expired.RowTemplate.Height = 44
        Me.DGW_Schedule_Expired.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGW_Schedule_Expired.ShowCellErrors = False
        Me.DGW_Schedule_Expired.ShowCellToolTips = False
        Me.DGW_Schedule_Expired.ShowEditingIcon = False
        Me.DGW_Schedule_Expired.ShowRowErrors = False
        Me.DGW_Schedule_Expired.Size = New System.Drawing.Size(758, 135)
        Me.DGW_Schedule_Expired.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Id"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Warning
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.Width = 20
        '
        'Data
        '
        Me.Data.DataPropertyName = "HourFrom"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Data.DefaultCellStyle = DataGridViewCellStyle3
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "HourFrom"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "t"
        DataGridViewCellStyle4.NullValue = "07.00"
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn2.HeaderText = "Da"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 40
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "HourTo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "t"
        DataGridViewCellStyle5.NullValue = "08.00"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn3.HeaderText = "A"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 40
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Name"
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nome"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 150
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Reason"
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn5.HeaderText = "Oggetto"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 200
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Site"
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn6.HeaderText = "Luogo"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "RemindersDayDescription"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Promemoria"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Period"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Periodo"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'lblDateFrom
        '
        Me.lblDateFrom.AutoSize = True
        Me.lblDateFrom.Location = New System.Drawing.Point(10, 10)
        Me.lblDateFrom.Name = "lblDateFrom"
        Me.lblDateFrom.Size = New System.Drawing.Size(93, 13)
        Me.lblDateFrom.TabIndex = 22
        Me.lblDateFrom.Text = "Appuntamenti per:"
        Me.lblDateFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Appuntamenti imminenti:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 389)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(771, 3)
        Me.Splitter1.TabIndex = 24
        Me.Splitter1.TabStop = False
        '
        'pnlSchedule_Expired
        '
        Me.pnlSchedule_Expired.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSchedule_Expired.Controls.Add(Me.DGW_Schedule_Expired)
        Me.pnlSchedule_Expired.Controls.Add(Me.Label2)
        Me.pnlSchedule_Expired.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSchedule_Expired.Location = New System.Drawing.Point(0, 392)
        Me.pnlSchedule_Expired.Name = "pnlSchedule_Expired"
        Me.pnlSchedule_Expired.Size = New System.Drawing.Size(771, 159)
        Me.pnlSchedule_Expired.TabIndex = 25
        '
        'pnlSchedule
        '
        Me.pnlSchedule.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSchedule.Controls.Add(Me.lblDateTo)
        Me.pnlSchedule.Controls.Add(Me.cmbDateTo)
        Me.pnlSchedule.Controls.Add(Me.cmbStep)
        Me.pnlSchedule.Controls.Add(Me.btnDayNext)
        Me.pnlSchedule.Controls.Add(Me.btnDayPrevious)
        Me.pnlSchedule.Controls.Add(Me.DGW_Schedule)
        Me.pnlSchedule.Controls.Add(Me.cmbDateFrom)
        Me.pnlSchedule.Controls.Add(Me.lblDateFrom)
        Me.pnlSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSchedule.Location = New System.Drawing.Point(0, 25)
        Me.pnlSchedule.Name = "pnlSchedule"
        Me.pnlSchedule.Size = New System.Drawing.Size(771, 364)
        Me.pnlSchedule.TabIndex = 26
        '
        'lblDateTo
        '
        Me.lblDateTo.AutoSize = True
        Me.lblDateTo.Location = New System.Drawing.Point(315, 10)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(16, 13)
        Me.lblDateTo.TabIndex = 25
        Me.lblDateTo.Text = "a:"
        Me.lblDateTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbDateTo
        '
        Me.cmbDateTo.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cmbDateTo.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.cmbDateTo.Location = New System.Drawing.Point(335, 6)
        Me.cmbDateTo.Name = "cmbDateTo"
        Me.cmbDateTo.Size = New System.Drawing.Size(200, 20)
        Me.cmbDateTo.TabIndex = 24
        '
        'cmbStep
        '
        Me.cmbStep.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbStep.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbStep.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbStep.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cmbStep.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.cmbStep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStep.FormattingEnabled = True
        Me.cmbStep.Items.AddRange(New Object() {"giorno", "settimana", "mese", "anno"})
        Me.cmbStep.Location = New System.Drawing.Point(643, 6)
        Me.cmbStep.Name = "cmbStep"
        Me.cmbStep.Size = New System.Drawing.Size(121, 21)
        Me.cmbStep.TabIndex = 23
        '
        'btnDayNext
        '
        Me.btnDayNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDayNext.Location = New System.Drawing.Point(610, 5)
        Me.btnDayNext.Name = "btnDayNext"
        Me.btnDayNext.Size = New System.Drawing.Size(27, 23)
        Me.btnDayNext.TabIndex = 2
        Me.btnDayNext.Text = ">"
        Me.btnDayNext.UseVisualStyleBackColor = True
        '
        'btnDayPrevious
        '
        Me.btnDayPrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDayPrevious.Location = New System.Drawing.Point(584, 5)
        Me.btnDayPrevious.Name = "btnDayPrevious"
        Me.btnDayPrevious.Size = New System.Drawing.Size(27, 23)
        Me.btnDayPrevious.TabIndex = 1
        Me.btnDayPrevious.Text = "<"
        Me.btnDayPrevious.UseVisualStyleBackColor = True
        '
        'cmbDateFrom
        '
        Me.cmbDateFrom.BackColor_OnEnter = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cmbDateFrom.BackColor_OnLeave = System.Drawing.SystemColors.Window
        Me.cmbDateFrom.Location = New System.Drawing.Point(109, 6)
        Me.cmbDateFrom.Name = "cmbDateFrom"
        Me.cmbDateFrom.Size = New System.Drawing.Size(200, 20)
        Me.cmbDateFrom.TabIndex = 0
        '
        'frmSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 573)
        Me.Controls.Add(Me.pnlSchedule)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlSchedule_Expired)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.ssMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSchedule"
        Me.ShowInTaskbar = False
        Me.Text = "Agenda"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        CType(Me.DGW_Schedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuSchedule.ResumeLayout(False)
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGW_Schedule_Expired, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSchedule_Expired.ResumeLayout(False)
        Me.pnlSchedule_Expired.PerformLayout()
        Me.pnlSchedule.ResumeLayout(False)
        Me.pnlSchedule.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModify As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents lblScheduleCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DGW_Schedule As System.Windows.Forms.DataGridView
    Friend WithEvents ObjectDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGW_Schedule_Expired As System.Windows.Forms.DataGridView
    Friend WithEvents lblDateFrom As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lblScheduleExpiredCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pnlSchedule_Expired As System.Windows.Forms.Panel
    Friend WithEvents pnlSchedule As System.Windows.Forms.Panel
    Friend WithEvents cmbDateFrom As xPlanToolkit.Windows.Form.DateTimePicker
    Friend WithEvents btnDayPrevious As System.Windows.Forms.Button
    Friend WithEvents btnDayNext As System.Windows.Forms.Button
    Friend WithEvents cmbStep As xPlanToolkit.Windows.Form.ComboBox
    Friend WithEvents cmbDateTo As xPlanToolkit.Windows.Form.DateTimePicker
    Friend WithEvents lblDateTo As System.Windows.Forms.Label
    Friend WithEvents IdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents HourFrom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HourFromDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HourToDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Reason As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemindersDayDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PeriodDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuSchedule As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnModifyContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDeleteContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNewContext As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace

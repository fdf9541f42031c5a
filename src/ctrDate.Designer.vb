Imports System.ComponentModel

Partial Class ctrDate
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents optAmharic As System.Windows.Forms.RadioButton
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmbmonthsamh As System.Windows.Forms.ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents flxeDate As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents MonthView1 As AxMSComCtl2.AxMonthView
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents cmdDown As System.Windows.Forms.Button
    Friend WithEvents AxMSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents lblDateToday As System.Windows.Forms.LinkLabel

<DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ctrDate))
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optAmharic = New System.Windows.Forms.RadioButton()
        Me.optEnglish = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.cmdDown = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.cmbmonthsamh = New System.Windows.Forms.ComboBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.lblDateToday = New System.Windows.Forms.LinkLabel()
        Me.MonthView1 = New AxMSComCtl2.AxMonthView()
        Me.GroupBox1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonthView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDate
        '
        Me.txtDate.AccessibleDescription = resources.GetString("txtDate.AccessibleDescription")
        Me.txtDate.AccessibleName = resources.GetString("txtDate.AccessibleName")
        Me.txtDate.Anchor = CType(resources.GetObject("txtDate.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtDate.AutoSize = CType(resources.GetObject("txtDate.AutoSize"), Boolean)
        Me.txtDate.BackgroundImage = CType(resources.GetObject("txtDate.BackgroundImage"), System.Drawing.Image)
        Me.txtDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate.Dock = CType(resources.GetObject("txtDate.Dock"), System.Windows.Forms.DockStyle)
        Me.txtDate.Enabled = CType(resources.GetObject("txtDate.Enabled"), Boolean)
        Me.txtDate.Font = CType(resources.GetObject("txtDate.Font"), System.Drawing.Font)
        Me.txtDate.ImeMode = CType(resources.GetObject("txtDate.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtDate.Location = CType(resources.GetObject("txtDate.Location"), System.Drawing.Point)
        Me.txtDate.MaxLength = CType(resources.GetObject("txtDate.MaxLength"), Integer)
        Me.txtDate.Multiline = CType(resources.GetObject("txtDate.Multiline"), Boolean)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.PasswordChar = CType(resources.GetObject("txtDate.PasswordChar"), Char)
        Me.txtDate.ReadOnly = True
        Me.txtDate.RightToLeft = CType(resources.GetObject("txtDate.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtDate.ScrollBars = CType(resources.GetObject("txtDate.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtDate.Size = CType(resources.GetObject("txtDate.Size"), System.Drawing.Size)
        Me.txtDate.TabIndex = CType(resources.GetObject("txtDate.TabIndex"), Integer)
        Me.txtDate.Text = resources.GetString("txtDate.Text")
        Me.txtDate.TextAlign = CType(resources.GetObject("txtDate.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtDate.Visible = CType(resources.GetObject("txtDate.Visible"), Boolean)
        Me.txtDate.WordWrap = CType(resources.GetObject("txtDate.WordWrap"), Boolean)
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = resources.GetString("GroupBox1.AccessibleDescription")
        Me.GroupBox1.AccessibleName = resources.GetString("GroupBox1.AccessibleName")
        Me.GroupBox1.Anchor = CType(resources.GetObject("GroupBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.Controls.Add(Me.optAmharic)
        Me.GroupBox1.Controls.Add(Me.optEnglish)
        Me.GroupBox1.Dock = CType(resources.GetObject("GroupBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.GroupBox1.Enabled = CType(resources.GetObject("GroupBox1.Enabled"), Boolean)
        Me.GroupBox1.Font = CType(resources.GetObject("GroupBox1.Font"), System.Drawing.Font)
        Me.GroupBox1.ImeMode = CType(resources.GetObject("GroupBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GroupBox1.Location = CType(resources.GetObject("GroupBox1.Location"), System.Drawing.Point)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = CType(resources.GetObject("GroupBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.GroupBox1.Size = CType(resources.GetObject("GroupBox1.Size"), System.Drawing.Size)
        Me.GroupBox1.TabIndex = CType(resources.GetObject("GroupBox1.TabIndex"), Integer)
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = resources.GetString("GroupBox1.Text")
        Me.GroupBox1.Visible = CType(resources.GetObject("GroupBox1.Visible"), Boolean)
        '
        'optAmharic
        '
        Me.optAmharic.AccessibleDescription = resources.GetString("optAmharic.AccessibleDescription")
        Me.optAmharic.AccessibleName = resources.GetString("optAmharic.AccessibleName")
        Me.optAmharic.Anchor = CType(resources.GetObject("optAmharic.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.optAmharic.Appearance = CType(resources.GetObject("optAmharic.Appearance"), System.Windows.Forms.Appearance)
        Me.optAmharic.BackgroundImage = CType(resources.GetObject("optAmharic.BackgroundImage"), System.Drawing.Image)
        Me.optAmharic.CheckAlign = CType(resources.GetObject("optAmharic.CheckAlign"), System.Drawing.ContentAlignment)
        Me.optAmharic.Dock = CType(resources.GetObject("optAmharic.Dock"), System.Windows.Forms.DockStyle)
        Me.optAmharic.Enabled = CType(resources.GetObject("optAmharic.Enabled"), Boolean)
        Me.optAmharic.FlatStyle = CType(resources.GetObject("optAmharic.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.optAmharic.Font = CType(resources.GetObject("optAmharic.Font"), System.Drawing.Font)
        Me.optAmharic.Image = CType(resources.GetObject("optAmharic.Image"), System.Drawing.Image)
        Me.optAmharic.ImageAlign = CType(resources.GetObject("optAmharic.ImageAlign"), System.Drawing.ContentAlignment)
        Me.optAmharic.ImageIndex = CType(resources.GetObject("optAmharic.ImageIndex"), Integer)
        Me.optAmharic.ImeMode = CType(resources.GetObject("optAmharic.ImeMode"), System.Windows.Forms.ImeMode)
        Me.optAmharic.Location = CType(resources.GetObject("optAmharic.Location"), System.Drawing.Point)
        Me.optAmharic.Name = "optAmharic"
        Me.optAmharic.RightToLeft = CType(resources.GetObject("optAmharic.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.optAmharic.Size = CType(resources.GetObject("optAmharic.Size"), System.Drawing.Size)
        Me.optAmharic.TabIndex = CType(resources.GetObject("optAmharic.TabIndex"), Integer)
        Me.optAmharic.Text = resources.GetString("optAmharic.Text")
        Me.optAmharic.TextAlign = CType(resources.GetObject("optAmharic.TextAlign"), System.Drawing.ContentAlignment)
        Me.optAmharic.Visible = CType(resources.GetObject("optAmharic.Visible"), Boolean)
        '
        'optEnglish
        '
        Me.optEnglish.AccessibleDescription = resources.GetString("optEnglish.AccessibleDescription")
        Me.optEnglish.AccessibleName = resources.GetString("optEnglish.AccessibleName")
        Me.optEnglish.Anchor = CType(resources.GetObject("optEnglish.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.optEnglish.Appearance = CType(resources.GetObject("optEnglish.Appearance"), System.Windows.Forms.Appearance)
        Me.optEnglish.BackgroundImage = CType(resources.GetObject("optEnglish.BackgroundImage"), System.Drawing.Image)
        Me.optEnglish.CheckAlign = CType(resources.GetObject("optEnglish.CheckAlign"), System.Drawing.ContentAlignment)
        Me.optEnglish.Dock = CType(resources.GetObject("optEnglish.Dock"), System.Windows.Forms.DockStyle)
        Me.optEnglish.Enabled = CType(resources.GetObject("optEnglish.Enabled"), Boolean)
        Me.optEnglish.FlatStyle = CType(resources.GetObject("optEnglish.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.optEnglish.Font = CType(resources.GetObject("optEnglish.Font"), System.Drawing.Font)
        Me.optEnglish.Image = CType(resources.GetObject("optEnglish.Image"), System.Drawing.Image)
        Me.optEnglish.ImageAlign = CType(resources.GetObject("optEnglish.ImageAlign"), System.Drawing.ContentAlignment)
        Me.optEnglish.ImageIndex = CType(resources.GetObject("optEnglish.ImageIndex"), Integer)
        Me.optEnglish.ImeMode = CType(resources.GetObject("optEnglish.ImeMode"), System.Windows.Forms.ImeMode)
        Me.optEnglish.Location = CType(resources.GetObject("optEnglish.Location"), System.Drawing.Point)
        Me.optEnglish.Name = "optEnglish"
        Me.optEnglish.RightToLeft = CType(resources.GetObject("optEnglish.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.optEnglish.Size = CType(resources.GetObject("optEnglish.Size"), System.Drawing.Size)
        Me.optEnglish.TabIndex = CType(resources.GetObject("optEnglish.TabIndex"), Integer)
        Me.optEnglish.Text = resources.GetString("optEnglish.Text")
        Me.optEnglish.TextAlign = CType(resources.GetObject("optEnglish.TextAlign"), System.Drawing.ContentAlignment)
        Me.optEnglish.Visible = CType(resources.GetObject("optEnglish.Visible"), Boolean)
        '
        'Frame1
        '
        Me.Frame1.AccessibleDescription = resources.GetString("Frame1.AccessibleDescription")
        Me.Frame1.AccessibleName = resources.GetString("Frame1.AccessibleName")
        Me.Frame1.Anchor = CType(resources.GetObject("Frame1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackgroundImage = CType(resources.GetObject("Frame1.BackgroundImage"), System.Drawing.Image)
        Me.Frame1.Controls.Add(Me.cmdUp)
        Me.Frame1.Controls.Add(Me.cmdDown)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.lblYear)
        Me.Frame1.Controls.Add(Me.cmbmonthsamh)
        Me.Frame1.Controls.Add(Me.cmdNext)
        Me.Frame1.Controls.Add(Me.cmdBack)
        Me.Frame1.Controls.Add(Me.AxMSFlexGrid1)
        Me.Frame1.Controls.Add(Me.lblDateToday)
        Me.Frame1.Dock = CType(resources.GetObject("Frame1.Dock"), System.Windows.Forms.DockStyle)
        Me.Frame1.Enabled = CType(resources.GetObject("Frame1.Enabled"), Boolean)
        Me.Frame1.Font = CType(resources.GetObject("Frame1.Font"), System.Drawing.Font)
        Me.Frame1.ImeMode = CType(resources.GetObject("Frame1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Frame1.Location = CType(resources.GetObject("Frame1.Location"), System.Drawing.Point)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = CType(resources.GetObject("Frame1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Frame1.Size = CType(resources.GetObject("Frame1.Size"), System.Drawing.Size)
        Me.Frame1.TabIndex = CType(resources.GetObject("Frame1.TabIndex"), Integer)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = resources.GetString("Frame1.Text")
        Me.Frame1.Visible = CType(resources.GetObject("Frame1.Visible"), Boolean)
        '
        'cmdUp
        '
        Me.cmdUp.AccessibleDescription = resources.GetString("cmdUp.AccessibleDescription")
        Me.cmdUp.AccessibleName = resources.GetString("cmdUp.AccessibleName")
        Me.cmdUp.Anchor = CType(resources.GetObject("cmdUp.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmdUp.BackgroundImage = CType(resources.GetObject("cmdUp.BackgroundImage"), System.Drawing.Image)
        Me.cmdUp.Dock = CType(resources.GetObject("cmdUp.Dock"), System.Windows.Forms.DockStyle)
        Me.cmdUp.Enabled = CType(resources.GetObject("cmdUp.Enabled"), Boolean)
        Me.cmdUp.FlatStyle = CType(resources.GetObject("cmdUp.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.cmdUp.Font = CType(resources.GetObject("cmdUp.Font"), System.Drawing.Font)
        Me.cmdUp.Image = CType(resources.GetObject("cmdUp.Image"), System.Drawing.Image)
        Me.cmdUp.ImageAlign = CType(resources.GetObject("cmdUp.ImageAlign"), System.Drawing.ContentAlignment)
        Me.cmdUp.ImageIndex = CType(resources.GetObject("cmdUp.ImageIndex"), Integer)
        Me.cmdUp.ImeMode = CType(resources.GetObject("cmdUp.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmdUp.Location = CType(resources.GetObject("cmdUp.Location"), System.Drawing.Point)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.RightToLeft = CType(resources.GetObject("cmdUp.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmdUp.Size = CType(resources.GetObject("cmdUp.Size"), System.Drawing.Size)
        Me.cmdUp.TabIndex = CType(resources.GetObject("cmdUp.TabIndex"), Integer)
        Me.cmdUp.Text = resources.GetString("cmdUp.Text")
        Me.cmdUp.TextAlign = CType(resources.GetObject("cmdUp.TextAlign"), System.Drawing.ContentAlignment)
        Me.cmdUp.Visible = CType(resources.GetObject("cmdUp.Visible"), Boolean)
        '
        'cmdDown
        '
        Me.cmdDown.AccessibleDescription = resources.GetString("cmdDown.AccessibleDescription")
        Me.cmdDown.AccessibleName = resources.GetString("cmdDown.AccessibleName")
        Me.cmdDown.Anchor = CType(resources.GetObject("cmdDown.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmdDown.BackgroundImage = CType(resources.GetObject("cmdDown.BackgroundImage"), System.Drawing.Image)
        Me.cmdDown.Dock = CType(resources.GetObject("cmdDown.Dock"), System.Windows.Forms.DockStyle)
        Me.cmdDown.Enabled = CType(resources.GetObject("cmdDown.Enabled"), Boolean)
        Me.cmdDown.FlatStyle = CType(resources.GetObject("cmdDown.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.cmdDown.Font = CType(resources.GetObject("cmdDown.Font"), System.Drawing.Font)
        Me.cmdDown.Image = CType(resources.GetObject("cmdDown.Image"), System.Drawing.Image)
        Me.cmdDown.ImageAlign = CType(resources.GetObject("cmdDown.ImageAlign"), System.Drawing.ContentAlignment)
        Me.cmdDown.ImageIndex = CType(resources.GetObject("cmdDown.ImageIndex"), Integer)
        Me.cmdDown.ImeMode = CType(resources.GetObject("cmdDown.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmdDown.Location = CType(resources.GetObject("cmdDown.Location"), System.Drawing.Point)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.RightToLeft = CType(resources.GetObject("cmdDown.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmdDown.Size = CType(resources.GetObject("cmdDown.Size"), System.Drawing.Size)
        Me.cmdDown.TabIndex = CType(resources.GetObject("cmdDown.TabIndex"), Integer)
        Me.cmdDown.Text = resources.GetString("cmdDown.Text")
        Me.cmdDown.TextAlign = CType(resources.GetObject("cmdDown.TextAlign"), System.Drawing.ContentAlignment)
        Me.cmdDown.Visible = CType(resources.GetObject("cmdDown.Visible"), Boolean)
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = resources.GetString("Label5.AccessibleDescription")
        Me.Label5.AccessibleName = resources.GetString("Label5.AccessibleName")
        Me.Label5.Anchor = CType(resources.GetObject("Label5.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = CType(resources.GetObject("Label5.AutoSize"), Boolean)
        Me.Label5.Dock = CType(resources.GetObject("Label5.Dock"), System.Windows.Forms.DockStyle)
        Me.Label5.Enabled = CType(resources.GetObject("Label5.Enabled"), Boolean)
        Me.Label5.Font = CType(resources.GetObject("Label5.Font"), System.Drawing.Font)
        Me.Label5.Image = CType(resources.GetObject("Label5.Image"), System.Drawing.Image)
        Me.Label5.ImageAlign = CType(resources.GetObject("Label5.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label5.ImageIndex = CType(resources.GetObject("Label5.ImageIndex"), Integer)
        Me.Label5.ImeMode = CType(resources.GetObject("Label5.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label5.Location = CType(resources.GetObject("Label5.Location"), System.Drawing.Point)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = CType(resources.GetObject("Label5.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label5.Size = CType(resources.GetObject("Label5.Size"), System.Drawing.Size)
        Me.Label5.TabIndex = CType(resources.GetObject("Label5.TabIndex"), Integer)
        Me.Label5.Text = resources.GetString("Label5.Text")
        Me.Label5.TextAlign = CType(resources.GetObject("Label5.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label5.Visible = CType(resources.GetObject("Label5.Visible"), Boolean)
        '
        'lblYear
        '
        Me.lblYear.AccessibleDescription = resources.GetString("lblYear.AccessibleDescription")
        Me.lblYear.AccessibleName = resources.GetString("lblYear.AccessibleName")
        Me.lblYear.Anchor = CType(resources.GetObject("lblYear.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblYear.AutoSize = CType(resources.GetObject("lblYear.AutoSize"), Boolean)
        Me.lblYear.Dock = CType(resources.GetObject("lblYear.Dock"), System.Windows.Forms.DockStyle)
        Me.lblYear.Enabled = CType(resources.GetObject("lblYear.Enabled"), Boolean)
        Me.lblYear.Font = CType(resources.GetObject("lblYear.Font"), System.Drawing.Font)
        Me.lblYear.Image = CType(resources.GetObject("lblYear.Image"), System.Drawing.Image)
        Me.lblYear.ImageAlign = CType(resources.GetObject("lblYear.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblYear.ImageIndex = CType(resources.GetObject("lblYear.ImageIndex"), Integer)
        Me.lblYear.ImeMode = CType(resources.GetObject("lblYear.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblYear.Location = CType(resources.GetObject("lblYear.Location"), System.Drawing.Point)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.RightToLeft = CType(resources.GetObject("lblYear.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblYear.Size = CType(resources.GetObject("lblYear.Size"), System.Drawing.Size)
        Me.lblYear.TabIndex = CType(resources.GetObject("lblYear.TabIndex"), Integer)
        Me.lblYear.Text = resources.GetString("lblYear.Text")
        Me.lblYear.TextAlign = CType(resources.GetObject("lblYear.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblYear.Visible = CType(resources.GetObject("lblYear.Visible"), Boolean)
        '
        'cmbmonthsamh
        '
        Me.cmbmonthsamh.AccessibleDescription = resources.GetString("cmbmonthsamh.AccessibleDescription")
        Me.cmbmonthsamh.AccessibleName = resources.GetString("cmbmonthsamh.AccessibleName")
        Me.cmbmonthsamh.Anchor = CType(resources.GetObject("cmbmonthsamh.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmbmonthsamh.BackColor = System.Drawing.SystemColors.Info
        Me.cmbmonthsamh.BackgroundImage = CType(resources.GetObject("cmbmonthsamh.BackgroundImage"), System.Drawing.Image)
        Me.cmbmonthsamh.Dock = CType(resources.GetObject("cmbmonthsamh.Dock"), System.Windows.Forms.DockStyle)
        Me.cmbmonthsamh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmonthsamh.Enabled = CType(resources.GetObject("cmbmonthsamh.Enabled"), Boolean)
        Me.cmbmonthsamh.Font = CType(resources.GetObject("cmbmonthsamh.Font"), System.Drawing.Font)
        Me.cmbmonthsamh.ImeMode = CType(resources.GetObject("cmbmonthsamh.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmbmonthsamh.IntegralHeight = CType(resources.GetObject("cmbmonthsamh.IntegralHeight"), Boolean)
        Me.cmbmonthsamh.ItemHeight = CType(resources.GetObject("cmbmonthsamh.ItemHeight"), Integer)
        Me.cmbmonthsamh.Location = CType(resources.GetObject("cmbmonthsamh.Location"), System.Drawing.Point)
        Me.cmbmonthsamh.MaxDropDownItems = CType(resources.GetObject("cmbmonthsamh.MaxDropDownItems"), Integer)
        Me.cmbmonthsamh.MaxLength = CType(resources.GetObject("cmbmonthsamh.MaxLength"), Integer)
        Me.cmbmonthsamh.Name = "cmbmonthsamh"
        Me.cmbmonthsamh.RightToLeft = CType(resources.GetObject("cmbmonthsamh.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmbmonthsamh.Size = CType(resources.GetObject("cmbmonthsamh.Size"), System.Drawing.Size)
        Me.cmbmonthsamh.TabIndex = CType(resources.GetObject("cmbmonthsamh.TabIndex"), Integer)
        Me.cmbmonthsamh.Text = resources.GetString("cmbmonthsamh.Text")
        Me.cmbmonthsamh.Visible = CType(resources.GetObject("cmbmonthsamh.Visible"), Boolean)
        '
        'cmdNext
        '
        Me.cmdNext.AccessibleDescription = resources.GetString("cmdNext.AccessibleDescription")
        Me.cmdNext.AccessibleName = resources.GetString("cmdNext.AccessibleName")
        Me.cmdNext.Anchor = CType(resources.GetObject("cmdNext.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmdNext.BackgroundImage = CType(resources.GetObject("cmdNext.BackgroundImage"), System.Drawing.Image)
        Me.cmdNext.Dock = CType(resources.GetObject("cmdNext.Dock"), System.Windows.Forms.DockStyle)
        Me.cmdNext.Enabled = CType(resources.GetObject("cmdNext.Enabled"), Boolean)
        Me.cmdNext.FlatStyle = CType(resources.GetObject("cmdNext.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.cmdNext.Font = CType(resources.GetObject("cmdNext.Font"), System.Drawing.Font)
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.ImageAlign = CType(resources.GetObject("cmdNext.ImageAlign"), System.Drawing.ContentAlignment)
        Me.cmdNext.ImageIndex = CType(resources.GetObject("cmdNext.ImageIndex"), Integer)
        Me.cmdNext.ImeMode = CType(resources.GetObject("cmdNext.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmdNext.Location = CType(resources.GetObject("cmdNext.Location"), System.Drawing.Point)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = CType(resources.GetObject("cmdNext.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmdNext.Size = CType(resources.GetObject("cmdNext.Size"), System.Drawing.Size)
        Me.cmdNext.TabIndex = CType(resources.GetObject("cmdNext.TabIndex"), Integer)
        Me.cmdNext.Text = resources.GetString("cmdNext.Text")
        Me.cmdNext.TextAlign = CType(resources.GetObject("cmdNext.TextAlign"), System.Drawing.ContentAlignment)
        Me.cmdNext.Visible = CType(resources.GetObject("cmdNext.Visible"), Boolean)
        '
        'cmdBack
        '
        Me.cmdBack.AccessibleDescription = resources.GetString("cmdBack.AccessibleDescription")
        Me.cmdBack.AccessibleName = resources.GetString("cmdBack.AccessibleName")
        Me.cmdBack.Anchor = CType(resources.GetObject("cmdBack.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.cmdBack.BackgroundImage = CType(resources.GetObject("cmdBack.BackgroundImage"), System.Drawing.Image)
        Me.cmdBack.Dock = CType(resources.GetObject("cmdBack.Dock"), System.Windows.Forms.DockStyle)
        Me.cmdBack.Enabled = CType(resources.GetObject("cmdBack.Enabled"), Boolean)
        Me.cmdBack.FlatStyle = CType(resources.GetObject("cmdBack.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.cmdBack.Font = CType(resources.GetObject("cmdBack.Font"), System.Drawing.Font)
        Me.cmdBack.Image = CType(resources.GetObject("cmdBack.Image"), System.Drawing.Image)
        Me.cmdBack.ImageAlign = CType(resources.GetObject("cmdBack.ImageAlign"), System.Drawing.ContentAlignment)
        Me.cmdBack.ImageIndex = CType(resources.GetObject("cmdBack.ImageIndex"), Integer)
        Me.cmdBack.ImeMode = CType(resources.GetObject("cmdBack.ImeMode"), System.Windows.Forms.ImeMode)
        Me.cmdBack.Location = CType(resources.GetObject("cmdBack.Location"), System.Drawing.Point)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.RightToLeft = CType(resources.GetObject("cmdBack.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmdBack.Size = CType(resources.GetObject("cmdBack.Size"), System.Drawing.Size)
        Me.cmdBack.TabIndex = CType(resources.GetObject("cmdBack.TabIndex"), Integer)
        Me.cmdBack.Text = resources.GetString("cmdBack.Text")
        Me.cmdBack.TextAlign = CType(resources.GetObject("cmdBack.TextAlign"), System.Drawing.ContentAlignment)
        Me.cmdBack.Visible = CType(resources.GetObject("cmdBack.Visible"), Boolean)
        '
        'AxMSFlexGrid1
        '
        Me.AxMSFlexGrid1.AccessibleDescription = resources.GetString("AxMSFlexGrid1.AccessibleDescription")
        Me.AxMSFlexGrid1.AccessibleName = resources.GetString("AxMSFlexGrid1.AccessibleName")
        Me.AxMSFlexGrid1.Anchor = CType(resources.GetObject("AxMSFlexGrid1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.AxMSFlexGrid1.BackgroundImage = CType(resources.GetObject("AxMSFlexGrid1.BackgroundImage"), System.Drawing.Image)
        Me.AxMSFlexGrid1.ContainingControl = Me
        Me.AxMSFlexGrid1.Dock = CType(resources.GetObject("AxMSFlexGrid1.Dock"), System.Windows.Forms.DockStyle)
        Me.AxMSFlexGrid1.ImeMode = CType(resources.GetObject("AxMSFlexGrid1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.AxMSFlexGrid1.Location = CType(resources.GetObject("AxMSFlexGrid1.Location"), System.Drawing.Point)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = CType(resources.GetObject("AxMSFlexGrid1.Size"), System.Drawing.Size)
        Me.AxMSFlexGrid1.TabIndex = CType(resources.GetObject("AxMSFlexGrid1.TabIndex"), Integer)
        Me.AxMSFlexGrid1.Visible = CType(resources.GetObject("AxMSFlexGrid1.Visible"), Boolean)
        '
        'lblDateToday
        '
        Me.lblDateToday.AccessibleDescription = resources.GetString("lblDateToday.AccessibleDescription")
        Me.lblDateToday.AccessibleName = resources.GetString("lblDateToday.AccessibleName")
        Me.lblDateToday.Anchor = CType(resources.GetObject("lblDateToday.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblDateToday.AutoSize = CType(resources.GetObject("lblDateToday.AutoSize"), Boolean)
        Me.lblDateToday.Dock = CType(resources.GetObject("lblDateToday.Dock"), System.Windows.Forms.DockStyle)
        Me.lblDateToday.Enabled = CType(resources.GetObject("lblDateToday.Enabled"), Boolean)
        Me.lblDateToday.Font = CType(resources.GetObject("lblDateToday.Font"), System.Drawing.Font)
        Me.lblDateToday.Image = CType(resources.GetObject("lblDateToday.Image"), System.Drawing.Image)
        Me.lblDateToday.ImageAlign = CType(resources.GetObject("lblDateToday.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblDateToday.ImageIndex = CType(resources.GetObject("lblDateToday.ImageIndex"), Integer)
        Me.lblDateToday.ImeMode = CType(resources.GetObject("lblDateToday.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblDateToday.LinkArea = CType(resources.GetObject("lblDateToday.LinkArea"), System.Windows.Forms.LinkArea)
        Me.lblDateToday.Location = CType(resources.GetObject("lblDateToday.Location"), System.Drawing.Point)
        Me.lblDateToday.Name = "lblDateToday"
        Me.lblDateToday.RightToLeft = CType(resources.GetObject("lblDateToday.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblDateToday.Size = CType(resources.GetObject("lblDateToday.Size"), System.Drawing.Size)
        Me.lblDateToday.TabIndex = CType(resources.GetObject("lblDateToday.TabIndex"), Integer)
        Me.lblDateToday.Text = resources.GetString("lblDateToday.Text")
        Me.lblDateToday.TextAlign = CType(resources.GetObject("lblDateToday.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblDateToday.Visible = CType(resources.GetObject("lblDateToday.Visible"), Boolean)
        '
        'MonthView1
        '
        Me.MonthView1.AccessibleDescription = resources.GetString("MonthView1.AccessibleDescription")
        Me.MonthView1.AccessibleName = resources.GetString("MonthView1.AccessibleName")
        Me.MonthView1.Anchor = CType(resources.GetObject("MonthView1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.MonthView1.BackgroundImage = CType(resources.GetObject("MonthView1.BackgroundImage"), System.Drawing.Image)
        Me.MonthView1.Dock = CType(resources.GetObject("MonthView1.Dock"), System.Windows.Forms.DockStyle)
        Me.MonthView1.ImeMode = CType(resources.GetObject("MonthView1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.MonthView1.Location = CType(resources.GetObject("MonthView1.Location"), System.Drawing.Point)
        Me.MonthView1.Name = "MonthView1"
        Me.MonthView1.OcxState = CType(resources.GetObject("MonthView1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MonthView1.RightToLeft = CType(resources.GetObject("MonthView1.RightToLeft"), Boolean)
        Me.MonthView1.Size = CType(resources.GetObject("MonthView1.Size"), System.Drawing.Size)
        Me.MonthView1.TabIndex = CType(resources.GetObject("MonthView1.TabIndex"), Integer)
        Me.MonthView1.Text = resources.GetString("MonthView1.Text")
        Me.MonthView1.Visible = CType(resources.GetObject("MonthView1.Visible"), Boolean)
        '
        'ctrDate
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.MonthView1)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.Name = "ctrDate"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Size = CType(resources.GetObject("$this.Size"), System.Drawing.Size)
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonthView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

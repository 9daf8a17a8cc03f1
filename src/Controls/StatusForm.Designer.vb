Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents pnlDownload As System.Windows.Forms.Panel
	Friend WithEvents pnlStatus As System.Windows.Forms.Panel
	Friend WithEvents cmdClose As System.Windows.Forms.Button
	Friend WithEvents IdleAnimation As AnimationControl
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picError As System.Windows.Forms.PictureBox
    Friend WithEvents picSuccess As System.Windows.Forms.PictureBox
    Friend WithEvents pbDownload As ProgressBarControl
    Friend WithEvents pbVerify As ProgressBarControl
    Friend WithEvents pbList As ProgressBarControl
    Friend WithEvents tmrClose As System.Windows.Forms.Timer
    Friend WithEvents lblTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(StatusForm))
		Me.pnlDownload = New System.Windows.Forms.Panel
		Me.IdleAnimation = New AnimationControl
		Me.pbDownload = New ProgressBarControl
		Me.pbVerify = New ProgressBarControl
		Me.pbList = New ProgressBarControl
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.pnlStatus = New System.Windows.Forms.Panel
		Me.lblDescription = New System.Windows.Forms.TextBox
		Me.lblTitle = New System.Windows.Forms.TextBox
		Me.picSuccess = New System.Windows.Forms.PictureBox
		Me.picError = New System.Windows.Forms.PictureBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.tmrClose = New System.Windows.Forms.Timer(Me.components)
		Me.pnlDownload.SuspendLayout()
		Me.pnlStatus.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnlDownload
		'
		Me.pnlDownload.AccessibleDescription = resources.GetString("pnlDownload.AccessibleDescription")
		Me.pnlDownload.AccessibleName = resources.GetString("pnlDownload.AccessibleName")
		Me.pnlDownload.Anchor = CType(resources.GetObject("pnlDownload.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.pnlDownload.AutoScroll = CType(resources.GetObject("pnlDownload.AutoScroll"), Boolean)
		Me.pnlDownload.AutoScrollMargin = CType(resources.GetObject("pnlDownload.AutoScrollMargin"), System.Drawing.Size)
		Me.pnlDownload.AutoScrollMinSize = CType(resources.GetObject("pnlDownload.AutoScrollMinSize"), System.Drawing.Size)
		Me.pnlDownload.BackgroundImage = CType(resources.GetObject("pnlDownload.BackgroundImage"), System.Drawing.Image)
		Me.pnlDownload.Controls.Add(Me.IdleAnimation)
		Me.pnlDownload.Controls.Add(Me.pbDownload)
		Me.pnlDownload.Controls.Add(Me.pbVerify)
		Me.pnlDownload.Controls.Add(Me.pbList)
		Me.pnlDownload.Controls.Add(Me.Label6)
		Me.pnlDownload.Controls.Add(Me.Label5)
		Me.pnlDownload.Controls.Add(Me.Label4)
		Me.pnlDownload.Controls.Add(Me.Label3)
		Me.pnlDownload.Controls.Add(Me.Label2)
		Me.pnlDownload.Controls.Add(Me.Label1)
		Me.pnlDownload.Dock = CType(resources.GetObject("pnlDownload.Dock"), System.Windows.Forms.DockStyle)
		Me.pnlDownload.Enabled = CType(resources.GetObject("pnlDownload.Enabled"), Boolean)
		Me.pnlDownload.Font = CType(resources.GetObject("pnlDownload.Font"), System.Drawing.Font)
		Me.pnlDownload.ImeMode = CType(resources.GetObject("pnlDownload.ImeMode"), System.Windows.Forms.ImeMode)
		Me.pnlDownload.Location = CType(resources.GetObject("pnlDownload.Location"), System.Drawing.Point)
		Me.pnlDownload.Name = "pnlDownload"
		Me.pnlDownload.RightToLeft = CType(resources.GetObject("pnlDownload.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.pnlDownload.Size = CType(resources.GetObject("pnlDownload.Size"), System.Drawing.Size)
		Me.pnlDownload.TabIndex = CType(resources.GetObject("pnlDownload.TabIndex"), Integer)
		Me.pnlDownload.Text = resources.GetString("pnlDownload.Text")
		Me.pnlDownload.Visible = CType(resources.GetObject("pnlDownload.Visible"), Boolean)
		'
		'IdleAnimation
		'
		Me.IdleAnimation.AccessibleDescription = resources.GetString("IdleAnimation.AccessibleDescription")
		Me.IdleAnimation.AccessibleName = resources.GetString("IdleAnimation.AccessibleName")
		Me.IdleAnimation.Anchor = CType(resources.GetObject("IdleAnimation.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.IdleAnimation.AutoScroll = CType(resources.GetObject("IdleAnimation.AutoScroll"), Boolean)
		Me.IdleAnimation.AutoScrollMargin = CType(resources.GetObject("IdleAnimation.AutoScrollMargin"), System.Drawing.Size)
		Me.IdleAnimation.AutoScrollMinSize = CType(resources.GetObject("IdleAnimation.AutoScrollMinSize"), System.Drawing.Size)
		Me.IdleAnimation.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte))
		Me.IdleAnimation.BackgroundImage = CType(resources.GetObject("IdleAnimation.BackgroundImage"), System.Drawing.Image)
		Me.IdleAnimation.Dock = CType(resources.GetObject("IdleAnimation.Dock"), System.Windows.Forms.DockStyle)
		Me.IdleAnimation.Enabled = CType(resources.GetObject("IdleAnimation.Enabled"), Boolean)
		Me.IdleAnimation.Font = CType(resources.GetObject("IdleAnimation.Font"), System.Drawing.Font)
		Me.IdleAnimation.FrameCount = 6
		Me.IdleAnimation.ImeMode = CType(resources.GetObject("IdleAnimation.ImeMode"), System.Windows.Forms.ImeMode)
		Me.IdleAnimation.Location = CType(resources.GetObject("IdleAnimation.Location"), System.Drawing.Point)
		Me.IdleAnimation.Name = "IdleAnimation"
		Me.IdleAnimation.RightToLeft = CType(resources.GetObject("IdleAnimation.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.IdleAnimation.Size = CType(resources.GetObject("IdleAnimation.Size"), System.Drawing.Size)
		Me.IdleAnimation.TabIndex = CType(resources.GetObject("IdleAnimation.TabIndex"), Integer)
		Me.IdleAnimation.TemplateImage = CType(resources.GetObject("IdleAnimation.TemplateImage"), System.Drawing.Bitmap)
		Me.IdleAnimation.Visible = CType(resources.GetObject("IdleAnimation.Visible"), Boolean)
		'
		'pbDownload
		'
		Me.pbDownload.AccessibleDescription = resources.GetString("pbDownload.AccessibleDescription")
		Me.pbDownload.AccessibleName = resources.GetString("pbDownload.AccessibleName")
		Me.pbDownload.Anchor = CType(resources.GetObject("pbDownload.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.pbDownload.AutoScroll = CType(resources.GetObject("pbDownload.AutoScroll"), Boolean)
		Me.pbDownload.AutoScrollMargin = CType(resources.GetObject("pbDownload.AutoScrollMargin"), System.Drawing.Size)
		Me.pbDownload.AutoScrollMinSize = CType(resources.GetObject("pbDownload.AutoScrollMinSize"), System.Drawing.Size)
		Me.pbDownload.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte))
		Me.pbDownload.BackgroundImage = CType(resources.GetObject("pbDownload.BackgroundImage"), System.Drawing.Image)
		Me.pbDownload.Dock = CType(resources.GetObject("pbDownload.Dock"), System.Windows.Forms.DockStyle)
		Me.pbDownload.Enabled = CType(resources.GetObject("pbDownload.Enabled"), Boolean)
		Me.pbDownload.Font = CType(resources.GetObject("pbDownload.Font"), System.Drawing.Font)
		Me.pbDownload.ImeMode = CType(resources.GetObject("pbDownload.ImeMode"), System.Windows.Forms.ImeMode)
		Me.pbDownload.Location = CType(resources.GetObject("pbDownload.Location"), System.Drawing.Point)
		Me.pbDownload.Max = 100
		Me.pbDownload.Name = "pbDownload"
		Me.pbDownload.RightToLeft = CType(resources.GetObject("pbDownload.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.pbDownload.Size = CType(resources.GetObject("pbDownload.Size"), System.Drawing.Size)
		Me.pbDownload.TabIndex = CType(resources.GetObject("pbDownload.TabIndex"), Integer)
		Me.pbDownload.TemplateImage = Nothing
		Me.pbDownload.Value = 0
		Me.pbDownload.Visible = CType(resources.GetObject("pbDownload.Visible"), Boolean)
		'
		'pbVerify
		'
		Me.pbVerify.AccessibleDescription = resources.GetString("pbVerify.AccessibleDescription")
		Me.pbVerify.AccessibleName = resources.GetString("pbVerify.AccessibleName")
		Me.pbVerify.Anchor = CType(resources.GetObject("pbVerify.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.pbVerify.AutoScroll = CType(resources.GetObject("pbVerify.AutoScroll"), Boolean)
		Me.pbVerify.AutoScrollMargin = CType(resources.GetObject("pbVerify.AutoScrollMargin"), System.Drawing.Size)
		Me.pbVerify.AutoScrollMinSize = CType(resources.GetObject("pbVerify.AutoScrollMinSize"), System.Drawing.Size)
		Me.pbVerify.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte))
		Me.pbVerify.BackgroundImage = CType(resources.GetObject("pbVerify.BackgroundImage"), System.Drawing.Image)
		Me.pbVerify.Dock = CType(resources.GetObject("pbVerify.Dock"), System.Windows.Forms.DockStyle)
		Me.pbVerify.Enabled = CType(resources.GetObject("pbVerify.Enabled"), Boolean)
		Me.pbVerify.Font = CType(resources.GetObject("pbVerify.Font"), System.Drawing.Font)
		Me.pbVerify.ImeMode = CType(resources.GetObject("pbVerify.ImeMode"), System.Windows.Forms.ImeMode)
		Me.pbVerify.Location = CType(resources.GetObject("pbVerify.Location"), System.Drawing.Point)
		Me.pbVerify.Max = 100
		Me.pbVerify.Name = "pbVerify"
		Me.pbVerify.RightToLeft = CType(resources.GetObject("pbVerify.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.pbVerify.Size = CType(resources.GetObject("pbVerify.Size"), System.Drawing.Size)
		Me.pbVerify.TabIndex = CType(resources.GetObject("pbVerify.TabIndex"), Integer)
		Me.pbVerify.TemplateImage = Nothing
		Me.pbVerify.Value = 0
		Me.pbVerify.Visible = CType(resources.GetObject("pbVerify.Visible"), Boolean)
		'
		'pbList
		'
		Me.pbList.AccessibleDescription = resources.GetString("pbList.AccessibleDescription")
		Me.pbList.AccessibleName = resources.GetString("pbList.AccessibleName")
		Me.pbList.Anchor = CType(resources.GetObject("pbList.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.pbList.AutoScroll = CType(resources.GetObject("pbList.AutoScroll"), Boolean)
		Me.pbList.AutoScrollMargin = CType(resources.GetObject("pbList.AutoScrollMargin"), System.Drawing.Size)
		Me.pbList.AutoScrollMinSize = CType(resources.GetObject("pbList.AutoScrollMinSize"), System.Drawing.Size)
		Me.pbList.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(0, Byte), CType(0, Byte))
		Me.pbList.BackgroundImage = CType(resources.GetObject("pbList.BackgroundImage"), System.Drawing.Image)
		Me.pbList.Dock = CType(resources.GetObject("pbList.Dock"), System.Windows.Forms.DockStyle)
		Me.pbList.Enabled = CType(resources.GetObject("pbList.Enabled"), Boolean)
		Me.pbList.Font = CType(resources.GetObject("pbList.Font"), System.Drawing.Font)
		Me.pbList.ImeMode = CType(resources.GetObject("pbList.ImeMode"), System.Windows.Forms.ImeMode)
		Me.pbList.Location = CType(resources.GetObject("pbList.Location"), System.Drawing.Point)
		Me.pbList.Max = 100
		Me.pbList.Name = "pbList"
		Me.pbList.RightToLeft = CType(resources.GetObject("pbList.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.pbList.Size = CType(resources.GetObject("pbList.Size"), System.Drawing.Size)
		Me.pbList.TabIndex = CType(resources.GetObject("pbList.TabIndex"), Integer)
		Me.pbList.TemplateImage = CType(resources.GetObject("pbList.TemplateImage"), System.Drawing.Bitmap)
		Me.pbList.Value = 0
		Me.pbList.Visible = CType(resources.GetObject("pbList.Visible"), Boolean)
		'
		'Label6
		'
		Me.Label6.AccessibleDescription = resources.GetString("Label6.AccessibleDescription")
		Me.Label6.AccessibleName = resources.GetString("Label6.AccessibleName")
		Me.Label6.Anchor = CType(resources.GetObject("Label6.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.Label6.AutoSize = CType(resources.GetObject("Label6.AutoSize"), Boolean)
		Me.Label6.Dock = CType(resources.GetObject("Label6.Dock"), System.Windows.Forms.DockStyle)
		Me.Label6.Enabled = CType(resources.GetObject("Label6.Enabled"), Boolean)
		Me.Label6.Font = CType(resources.GetObject("Label6.Font"), System.Drawing.Font)
		Me.Label6.Image = CType(resources.GetObject("Label6.Image"), System.Drawing.Image)
		Me.Label6.ImageAlign = CType(resources.GetObject("Label6.ImageAlign"), System.Drawing.ContentAlignment)
		Me.Label6.ImageIndex = CType(resources.GetObject("Label6.ImageIndex"), Integer)
		Me.Label6.ImeMode = CType(resources.GetObject("Label6.ImeMode"), System.Windows.Forms.ImeMode)
		Me.Label6.Location = CType(resources.GetObject("Label6.Location"), System.Drawing.Point)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = CType(resources.GetObject("Label6.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.Label6.Size = CType(resources.GetObject("Label6.Size"), System.Drawing.Size)
		Me.Label6.TabIndex = CType(resources.GetObject("Label6.TabIndex"), Integer)
		Me.Label6.Text = resources.GetString("Label6.Text")
		Me.Label6.TextAlign = CType(resources.GetObject("Label6.TextAlign"), System.Drawing.ContentAlignment)
		Me.Label6.Visible = CType(resources.GetObject("Label6.Visible"), Boolean)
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
		'Label4
		'
		Me.Label4.AccessibleDescription = resources.GetString("Label4.AccessibleDescription")
		Me.Label4.AccessibleName = resources.GetString("Label4.AccessibleName")
		Me.Label4.Anchor = CType(resources.GetObject("Label4.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.Label4.AutoSize = CType(resources.GetObject("Label4.AutoSize"), Boolean)
		Me.Label4.Dock = CType(resources.GetObject("Label4.Dock"), System.Windows.Forms.DockStyle)
		Me.Label4.Enabled = CType(resources.GetObject("Label4.Enabled"), Boolean)
		Me.Label4.Font = CType(resources.GetObject("Label4.Font"), System.Drawing.Font)
		Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
		Me.Label4.ImageAlign = CType(resources.GetObject("Label4.ImageAlign"), System.Drawing.ContentAlignment)
		Me.Label4.ImageIndex = CType(resources.GetObject("Label4.ImageIndex"), Integer)
		Me.Label4.ImeMode = CType(resources.GetObject("Label4.ImeMode"), System.Windows.Forms.ImeMode)
		Me.Label4.Location = CType(resources.GetObject("Label4.Location"), System.Drawing.Point)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = CType(resources.GetObject("Label4.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.Label4.Size = CType(resources.GetObject("Label4.Size"), System.Drawing.Size)
		Me.Label4.TabIndex = CType(resources.GetObject("Label4.TabIndex"), Integer)
		Me.Label4.Text = resources.GetString("Label4.Text")
		Me.Label4.TextAlign = CType(resources.GetObject("Label4.TextAlign"), System.Drawing.ContentAlignment)
		Me.Label4.Visible = CType(resources.GetObject("Label4.Visible"), Boolean)
		'
		'Label3
		'
		Me.Label3.AccessibleDescription = resources.GetString("Label3.AccessibleDescription")
		Me.Label3.AccessibleName = resources.GetString("Label3.AccessibleName")
		Me.Label3.Anchor = CType(resources.GetObject("Label3.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.Label3.AutoSize = CType(resources.GetObject("Label3.AutoSize"), Boolean)
		Me.Label3.Dock = CType(resources.GetObject("Label3.Dock"), System.Windows.Forms.DockStyle)
		Me.Label3.Enabled = CType(resources.GetObject("Label3.Enabled"), Boolean)
		Me.Label3.Font = CType(resources.GetObject("Label3.Font"), System.Drawing.Font)
		Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
		Me.Label3.ImageAlign = CType(resources.GetObject("Label3.ImageAlign"), System.Drawing.ContentAlignment)
		Me.Label3.ImageIndex = CType(resources.GetObject("Label3.ImageIndex"), Integer)
		Me.Label3.ImeMode = CType(resources.GetObject("Label3.ImeMode"), System.Windows.Forms.ImeMode)
		Me.Label3.Location = CType(resources.GetObject("Label3.Location"), System.Drawing.Point)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = CType(resources.GetObject("Label3.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.Label3.Size = CType(resources.GetObject("Label3.Size"), System.Drawing.Size)
		Me.Label3.TabIndex = CType(resources.GetObject("Label3.TabIndex"), Integer)
		Me.Label3.Text = resources.GetString("Label3.Text")
		Me.Label3.TextAlign = CType(resources.GetObject("Label3.TextAlign"), System.Drawing.ContentAlignment)
		Me.Label3.Visible = CType(resources.GetObject("Label3.Visible"), Boolean)
		'
		'Label2
		'
		Me.Label2.AccessibleDescription = resources.GetString("Label2.AccessibleDescription")
		Me.Label2.AccessibleName = resources.GetString("Label2.AccessibleName")
		Me.Label2.Anchor = CType(resources.GetObject("Label2.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.Label2.AutoSize = CType(resources.GetObject("Label2.AutoSize"), Boolean)
		Me.Label2.Dock = CType(resources.GetObject("Label2.Dock"), System.Windows.Forms.DockStyle)
		Me.Label2.Enabled = CType(resources.GetObject("Label2.Enabled"), Boolean)
		Me.Label2.Font = CType(resources.GetObject("Label2.Font"), System.Drawing.Font)
		Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
		Me.Label2.ImageAlign = CType(resources.GetObject("Label2.ImageAlign"), System.Drawing.ContentAlignment)
		Me.Label2.ImageIndex = CType(resources.GetObject("Label2.ImageIndex"), Integer)
		Me.Label2.ImeMode = CType(resources.GetObject("Label2.ImeMode"), System.Windows.Forms.ImeMode)
		Me.Label2.Location = CType(resources.GetObject("Label2.Location"), System.Drawing.Point)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = CType(resources.GetObject("Label2.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.Label2.Size = CType(resources.GetObject("Label2.Size"), System.Drawing.Size)
		Me.Label2.TabIndex = CType(resources.GetObject("Label2.TabIndex"), Integer)
		Me.Label2.Text = resources.GetString("Label2.Text")
		Me.Label2.TextAlign = CType(resources.GetObject("Label2.TextAlign"), System.Drawing.ContentAlignment)
		Me.Label2.Visible = CType(resources.GetObject("Label2.Visible"), Boolean)
		'
		'Label1
		'
		Me.Label1.AccessibleDescription = resources.GetString("Label1.AccessibleDescription")
		Me.Label1.AccessibleName = resources.GetString("Label1.AccessibleName")
		Me.Label1.Anchor = CType(resources.GetObject("Label1.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.Label1.AutoSize = CType(resources.GetObject("Label1.AutoSize"), Boolean)
		Me.Label1.Dock = CType(resources.GetObject("Label1.Dock"), System.Windows.Forms.DockStyle)
		Me.Label1.Enabled = CType(resources.GetObject("Label1.Enabled"), Boolean)
		Me.Label1.Font = CType(resources.GetObject("Label1.Font"), System.Drawing.Font)
		Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
		Me.Label1.ImageAlign = CType(resources.GetObject("Label1.ImageAlign"), System.Drawing.ContentAlignment)
		Me.Label1.ImageIndex = CType(resources.GetObject("Label1.ImageIndex"), Integer)
		Me.Label1.ImeMode = CType(resources.GetObject("Label1.ImeMode"), System.Windows.Forms.ImeMode)
		Me.Label1.Location = CType(resources.GetObject("Label1.Location"), System.Drawing.Point)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = CType(resources.GetObject("Label1.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.Label1.Size = CType(resources.GetObject("Label1.Size"), System.Drawing.Size)
		Me.Label1.TabIndex = CType(resources.GetObject("Label1.TabIndex"), Integer)
		Me.Label1.Text = resources.GetString("Label1.Text")
		Me.Label1.TextAlign = CType(resources.GetObject("Label1.TextAlign"), System.Drawing.ContentAlignment)
		Me.Label1.Visible = CType(resources.GetObject("Label1.Visible"), Boolean)
		'
		'pnlStatus
		'
		Me.pnlStatus.AccessibleDescription = resources.GetString("pnlStatus.AccessibleDescription")
		Me.pnlStatus.AccessibleName = resources.GetString("pnlStatus.AccessibleName")
		Me.pnlStatus.Anchor = CType(resources.GetObject("pnlStatus.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.pnlStatus.AutoScroll = CType(resources.GetObject("pnlStatus.AutoScroll"), Boolean)
		Me.pnlStatus.AutoScrollMargin = CType(resources.GetObject("pnlStatus.AutoScrollMargin"), System.Drawing.Size)
		Me.pnlStatus.AutoScrollMinSize = CType(resources.GetObject("pnlStatus.AutoScrollMinSize"), System.Drawing.Size)
		Me.pnlStatus.BackgroundImage = CType(resources.GetObject("pnlStatus.BackgroundImage"), System.Drawing.Image)
		Me.pnlStatus.Controls.Add(Me.lblDescription)
		Me.pnlStatus.Controls.Add(Me.lblTitle)
		Me.pnlStatus.Controls.Add(Me.picSuccess)
		Me.pnlStatus.Controls.Add(Me.picError)
		Me.pnlStatus.Controls.Add(Me.cmdClose)
		Me.pnlStatus.Dock = CType(resources.GetObject("pnlStatus.Dock"), System.Windows.Forms.DockStyle)
		Me.pnlStatus.Enabled = CType(resources.GetObject("pnlStatus.Enabled"), Boolean)
		Me.pnlStatus.Font = CType(resources.GetObject("pnlStatus.Font"), System.Drawing.Font)
		Me.pnlStatus.ImeMode = CType(resources.GetObject("pnlStatus.ImeMode"), System.Windows.Forms.ImeMode)
		Me.pnlStatus.Location = CType(resources.GetObject("pnlStatus.Location"), System.Drawing.Point)
		Me.pnlStatus.Name = "pnlStatus"
		Me.pnlStatus.RightToLeft = CType(resources.GetObject("pnlStatus.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.pnlStatus.Size = CType(resources.GetObject("pnlStatus.Size"), System.Drawing.Size)
		Me.pnlStatus.TabIndex = CType(resources.GetObject("pnlStatus.TabIndex"), Integer)
		Me.pnlStatus.Text = resources.GetString("pnlStatus.Text")
		Me.pnlStatus.Visible = CType(resources.GetObject("pnlStatus.Visible"), Boolean)
		'
		'lblDescription
		'
		Me.lblDescription.AccessibleDescription = resources.GetString("lblDescription.AccessibleDescription")
		Me.lblDescription.AccessibleName = resources.GetString("lblDescription.AccessibleName")
		Me.lblDescription.Anchor = CType(resources.GetObject("lblDescription.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lblDescription.AutoSize = CType(resources.GetObject("lblDescription.AutoSize"), Boolean)
		Me.lblDescription.BackColor = System.Drawing.Color.White
		Me.lblDescription.BackgroundImage = CType(resources.GetObject("lblDescription.BackgroundImage"), System.Drawing.Image)
		Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblDescription.Dock = CType(resources.GetObject("lblDescription.Dock"), System.Windows.Forms.DockStyle)
		Me.lblDescription.Enabled = CType(resources.GetObject("lblDescription.Enabled"), Boolean)
		Me.lblDescription.Font = CType(resources.GetObject("lblDescription.Font"), System.Drawing.Font)
		Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDescription.ImeMode = CType(resources.GetObject("lblDescription.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lblDescription.Location = CType(resources.GetObject("lblDescription.Location"), System.Drawing.Point)
		Me.lblDescription.MaxLength = CType(resources.GetObject("lblDescription.MaxLength"), Integer)
		Me.lblDescription.Multiline = CType(resources.GetObject("lblDescription.Multiline"), Boolean)
		Me.lblDescription.Name = "lblDescription"
		Me.lblDescription.PasswordChar = CType(resources.GetObject("lblDescription.PasswordChar"), Char)
		Me.lblDescription.RightToLeft = CType(resources.GetObject("lblDescription.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lblDescription.ScrollBars = CType(resources.GetObject("lblDescription.ScrollBars"), System.Windows.Forms.ScrollBars)
		Me.lblDescription.Size = CType(resources.GetObject("lblDescription.Size"), System.Drawing.Size)
		Me.lblDescription.TabIndex = CType(resources.GetObject("lblDescription.TabIndex"), Integer)
		Me.lblDescription.Text = resources.GetString("lblDescription.Text")
		Me.lblDescription.TextAlign = CType(resources.GetObject("lblDescription.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.lblDescription.Visible = CType(resources.GetObject("lblDescription.Visible"), Boolean)
		Me.lblDescription.WordWrap = CType(resources.GetObject("lblDescription.WordWrap"), Boolean)
		'
		'lblTitle
		'
		Me.lblTitle.AccessibleDescription = resources.GetString("lblTitle.AccessibleDescription")
		Me.lblTitle.AccessibleName = resources.GetString("lblTitle.AccessibleName")
		Me.lblTitle.Anchor = CType(resources.GetObject("lblTitle.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lblTitle.AutoSize = CType(resources.GetObject("lblTitle.AutoSize"), Boolean)
		Me.lblTitle.BackColor = System.Drawing.Color.White
		Me.lblTitle.BackgroundImage = CType(resources.GetObject("lblTitle.BackgroundImage"), System.Drawing.Image)
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblTitle.Dock = CType(resources.GetObject("lblTitle.Dock"), System.Windows.Forms.DockStyle)
		Me.lblTitle.Enabled = CType(resources.GetObject("lblTitle.Enabled"), Boolean)
		Me.lblTitle.Font = CType(resources.GetObject("lblTitle.Font"), System.Drawing.Font)
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle.ImeMode = CType(resources.GetObject("lblTitle.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lblTitle.Location = CType(resources.GetObject("lblTitle.Location"), System.Drawing.Point)
		Me.lblTitle.MaxLength = CType(resources.GetObject("lblTitle.MaxLength"), Integer)
		Me.lblTitle.Multiline = CType(resources.GetObject("lblTitle.Multiline"), Boolean)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.PasswordChar = CType(resources.GetObject("lblTitle.PasswordChar"), Char)
		Me.lblTitle.RightToLeft = CType(resources.GetObject("lblTitle.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lblTitle.ScrollBars = CType(resources.GetObject("lblTitle.ScrollBars"), System.Windows.Forms.ScrollBars)
		Me.lblTitle.Size = CType(resources.GetObject("lblTitle.Size"), System.Drawing.Size)
		Me.lblTitle.TabIndex = CType(resources.GetObject("lblTitle.TabIndex"), Integer)
		Me.lblTitle.Text = resources.GetString("lblTitle.Text")
		Me.lblTitle.TextAlign = CType(resources.GetObject("lblTitle.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.lblTitle.Visible = CType(resources.GetObject("lblTitle.Visible"), Boolean)
		Me.lblTitle.WordWrap = CType(resources.GetObject("lblTitle.WordWrap"), Boolean)
		'
		'picSuccess
		'
		Me.picSuccess.AccessibleDescription = resources.GetString("picSuccess.AccessibleDescription")
		Me.picSuccess.AccessibleName = resources.GetString("picSuccess.AccessibleName")
		Me.picSuccess.Anchor = CType(resources.GetObject("picSuccess.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.picSuccess.BackColor = System.Drawing.Color.Transparent
		Me.picSuccess.BackgroundImage = CType(resources.GetObject("picSuccess.BackgroundImage"), System.Drawing.Image)
		Me.picSuccess.Dock = CType(resources.GetObject("picSuccess.Dock"), System.Windows.Forms.DockStyle)
		Me.picSuccess.Enabled = CType(resources.GetObject("picSuccess.Enabled"), Boolean)
		Me.picSuccess.Font = CType(resources.GetObject("picSuccess.Font"), System.Drawing.Font)
		Me.picSuccess.Image = CType(resources.GetObject("picSuccess.Image"), System.Drawing.Image)
		Me.picSuccess.ImeMode = CType(resources.GetObject("picSuccess.ImeMode"), System.Windows.Forms.ImeMode)
		Me.picSuccess.Location = CType(resources.GetObject("picSuccess.Location"), System.Drawing.Point)
		Me.picSuccess.Name = "picSuccess"
		Me.picSuccess.RightToLeft = CType(resources.GetObject("picSuccess.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.picSuccess.Size = CType(resources.GetObject("picSuccess.Size"), System.Drawing.Size)
		Me.picSuccess.SizeMode = CType(resources.GetObject("picSuccess.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
		Me.picSuccess.TabIndex = CType(resources.GetObject("picSuccess.TabIndex"), Integer)
		Me.picSuccess.TabStop = False
		Me.picSuccess.Text = resources.GetString("picSuccess.Text")
		Me.picSuccess.Visible = CType(resources.GetObject("picSuccess.Visible"), Boolean)
		'
		'picError
		'
		Me.picError.AccessibleDescription = resources.GetString("picError.AccessibleDescription")
		Me.picError.AccessibleName = resources.GetString("picError.AccessibleName")
		Me.picError.Anchor = CType(resources.GetObject("picError.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.picError.BackgroundImage = CType(resources.GetObject("picError.BackgroundImage"), System.Drawing.Image)
		Me.picError.Dock = CType(resources.GetObject("picError.Dock"), System.Windows.Forms.DockStyle)
		Me.picError.Enabled = CType(resources.GetObject("picError.Enabled"), Boolean)
		Me.picError.Font = CType(resources.GetObject("picError.Font"), System.Drawing.Font)
		Me.picError.Image = CType(resources.GetObject("picError.Image"), System.Drawing.Image)
		Me.picError.ImeMode = CType(resources.GetObject("picError.ImeMode"), System.Windows.Forms.ImeMode)
		Me.picError.Location = CType(resources.GetObject("picError.Location"), System.Drawing.Point)
		Me.picError.Name = "picError"
		Me.picError.RightToLeft = CType(resources.GetObject("picError.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.picError.Size = CType(resources.GetObject("picError.Size"), System.Drawing.Size)
		Me.picError.SizeMode = CType(resources.GetObject("picError.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
		Me.picError.TabIndex = CType(resources.GetObject("picError.TabIndex"), Integer)
		Me.picError.TabStop = False
		Me.picError.Text = resources.GetString("picError.Text")
		Me.picError.Visible = CType(resources.GetObject("picError.Visible"), Boolean)
		'
		'cmdClose
		'
		Me.cmdClose.AccessibleDescription = resources.GetString("cmdClose.AccessibleDescription")
		Me.cmdClose.AccessibleName = resources.GetString("cmdClose.AccessibleName")
		Me.cmdClose.Anchor = CType(resources.GetObject("cmdClose.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.BackgroundImage = CType(resources.GetObject("cmdClose.BackgroundImage"), System.Drawing.Image)
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdClose.Dock = CType(resources.GetObject("cmdClose.Dock"), System.Windows.Forms.DockStyle)
		Me.cmdClose.Enabled = CType(resources.GetObject("cmdClose.Enabled"), Boolean)
		Me.cmdClose.FlatStyle = CType(resources.GetObject("cmdClose.FlatStyle"), System.Windows.Forms.FlatStyle)
		Me.cmdClose.Font = CType(resources.GetObject("cmdClose.Font"), System.Drawing.Font)
		Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
		Me.cmdClose.ImageAlign = CType(resources.GetObject("cmdClose.ImageAlign"), System.Drawing.ContentAlignment)
		Me.cmdClose.ImageIndex = CType(resources.GetObject("cmdClose.ImageIndex"), Integer)
		Me.cmdClose.ImeMode = CType(resources.GetObject("cmdClose.ImeMode"), System.Windows.Forms.ImeMode)
		Me.cmdClose.Location = CType(resources.GetObject("cmdClose.Location"), System.Drawing.Point)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = CType(resources.GetObject("cmdClose.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.cmdClose.Size = CType(resources.GetObject("cmdClose.Size"), System.Drawing.Size)
		Me.cmdClose.TabIndex = CType(resources.GetObject("cmdClose.TabIndex"), Integer)
		Me.cmdClose.Text = resources.GetString("cmdClose.Text")
		Me.cmdClose.TextAlign = CType(resources.GetObject("cmdClose.TextAlign"), System.Drawing.ContentAlignment)
		Me.cmdClose.Visible = CType(resources.GetObject("cmdClose.Visible"), Boolean)
		'
		'PictureBox1
		'
		Me.PictureBox1.AccessibleDescription = resources.GetString("PictureBox1.AccessibleDescription")
		Me.PictureBox1.AccessibleName = resources.GetString("PictureBox1.AccessibleName")
		Me.PictureBox1.Anchor = CType(resources.GetObject("PictureBox1.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
		Me.PictureBox1.Dock = CType(resources.GetObject("PictureBox1.Dock"), System.Windows.Forms.DockStyle)
		Me.PictureBox1.Enabled = CType(resources.GetObject("PictureBox1.Enabled"), Boolean)
		Me.PictureBox1.Font = CType(resources.GetObject("PictureBox1.Font"), System.Drawing.Font)
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.ImeMode = CType(resources.GetObject("PictureBox1.ImeMode"), System.Windows.Forms.ImeMode)
		Me.PictureBox1.Location = CType(resources.GetObject("PictureBox1.Location"), System.Drawing.Point)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.RightToLeft = CType(resources.GetObject("PictureBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.PictureBox1.Size = CType(resources.GetObject("PictureBox1.Size"), System.Drawing.Size)
		Me.PictureBox1.SizeMode = CType(resources.GetObject("PictureBox1.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
		Me.PictureBox1.TabIndex = CType(resources.GetObject("PictureBox1.TabIndex"), Integer)
		Me.PictureBox1.TabStop = False
		Me.PictureBox1.Text = resources.GetString("PictureBox1.Text")
		Me.PictureBox1.Visible = CType(resources.GetObject("PictureBox1.Visible"), Boolean)
		'
		'tmrClose
		'
		Me.tmrClose.Interval = 8000
		'
		'StatusForm
		'
		Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
		Me.AccessibleName = resources.GetString("$this.AccessibleName")
		Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
		Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
		Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
		Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
		Me.BackColor = System.Drawing.Color.White
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.pnlDownload)
		Me.Controls.Add(Me.pnlStatus)
		Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
		Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
		Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
		Me.MaximizeBox = False
		Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
		Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
		Me.Name = "frmStatus"
		Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
		Me.Text = resources.GetString("$this.Text")
		Me.pnlDownload.ResumeLayout(False)
		Me.pnlStatus.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
End Namespace

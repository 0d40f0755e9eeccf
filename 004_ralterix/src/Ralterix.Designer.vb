Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Ralterix
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
	Public WithEvents precedent3 As System.Windows.Forms.Button
	Public WithEvents suivant4 As System.Windows.Forms.Button
	Public WithEvents textdial As System.Windows.Forms.RichTextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
	Public WithEvents suivant3 As System.Windows.Forms.Button
	Public WithEvents precedent2 As System.Windows.Forms.Button
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents precedent1 As System.Windows.Forms.Button
	Public WithEvents parcourir As System.Windows.Forms.Button
	Public WithEvents cheminjeu As System.Windows.Forms.TextBox
	Public WithEvents suivant2 As System.Windows.Forms.Button
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents _dc_1 As System.Windows.Forms.RadioButton
	Public WithEvents _sh2_0 As System.Windows.Forms.RadioButton
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Text2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents dc As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents sh2 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ralterix))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.precedent3 = New System.Windows.Forms.Button()
        Me.suivant4 = New System.Windows.Forms.Button()
        Me.textdial = New System.Windows.Forms.RichTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.suivant3 = New System.Windows.Forms.Button()
        Me.precedent2 = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.precedent1 = New System.Windows.Forms.Button()
        Me.parcourir = New System.Windows.Forms.Button()
        Me.cheminjeu = New System.Windows.Forms.TextBox()
        Me.suivant2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.host = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.suivant1 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me._dc_1 = New System.Windows.Forms.RadioButton()
        Me._sh2_0 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.dc = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.sh2 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.frame6 = New System.Windows.Forms.GroupBox()
        Me.nbss = New System.Windows.Forms.Label()
        Me.SS = New System.Windows.Forms.TextBox()
        Me.nbdd = New System.Windows.Forms.Label()
        Me.DD = New System.Windows.Forms.TextBox()
        Me.infoscarte1 = New System.Windows.Forms.Label()
        Me.password = New System.Windows.Forms.Label()
        Me.pass = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.infoscarte2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.RUN = New System.Windows.Forms.Button()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sh2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frame6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.CausesValidation = False
        Me.Frame5.Controls.Add(Me.File1)
        Me.Frame5.Controls.Add(Me.precedent3)
        Me.Frame5.Controls.Add(Me.suivant4)
        Me.Frame5.Controls.Add(Me.textdial)
        Me.Frame5.Controls.Add(Me.Label7)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(40, 64)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(521, 249)
        Me.Frame5.TabIndex = 24
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Etape 4/6"
        Me.Frame5.Visible = False
        '
        'File1
        '
        Me.File1.BackColor = System.Drawing.SystemColors.Window
        Me.File1.Cursor = System.Windows.Forms.Cursors.Default
        Me.File1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.File1.FormattingEnabled = True
        Me.File1.Location = New System.Drawing.Point(472, 20)
        Me.File1.Name = "File1"
        Me.File1.Pattern = "*.*"
        Me.File1.Size = New System.Drawing.Size(33, 17)
        Me.File1.TabIndex = 37
        Me.File1.Visible = False
        '
        'precedent3
        '
        Me.precedent3.BackColor = System.Drawing.SystemColors.Control
        Me.precedent3.Cursor = System.Windows.Forms.Cursors.Default
        Me.precedent3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.precedent3.Location = New System.Drawing.Point(272, 200)
        Me.precedent3.Name = "precedent3"
        Me.precedent3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.precedent3.Size = New System.Drawing.Size(113, 33)
        Me.precedent3.TabIndex = 26
        Me.precedent3.Text = "Précèdent"
        Me.precedent3.UseVisualStyleBackColor = False
        '
        'suivant4
        '
        Me.suivant4.BackColor = System.Drawing.SystemColors.Control
        Me.suivant4.Cursor = System.Windows.Forms.Cursors.Default
        Me.suivant4.Enabled = False
        Me.suivant4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.suivant4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.suivant4.Location = New System.Drawing.Point(392, 200)
        Me.suivant4.Name = "suivant4"
        Me.suivant4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.suivant4.Size = New System.Drawing.Size(113, 33)
        Me.suivant4.TabIndex = 25
        Me.suivant4.Text = "Suivant"
        Me.suivant4.UseVisualStyleBackColor = False
        '
        'textdial
        '
        Me.textdial.Location = New System.Drawing.Point(40, 48)
        Me.textdial.Name = "textdial"
        Me.textdial.ReadOnly = True
        Me.textdial.Size = New System.Drawing.Size(441, 145)
        Me.textdial.TabIndex = 28
        Me.textdial.Text = "Start...."
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(377, 17)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Verification et mise a jour de votre jeu:"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.suivant3)
        Me.Frame4.Controls.Add(Me.precedent2)
        Me.Frame4.Controls.Add(Me.RichTextBox1)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(40, 64)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(521, 249)
        Me.Frame4.TabIndex = 20
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Etape 3/6"
        Me.Frame4.Visible = False
        '
        'suivant3
        '
        Me.suivant3.BackColor = System.Drawing.SystemColors.Control
        Me.suivant3.Cursor = System.Windows.Forms.Cursors.Default
        Me.suivant3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.suivant3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.suivant3.Location = New System.Drawing.Point(392, 200)
        Me.suivant3.Name = "suivant3"
        Me.suivant3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.suivant3.Size = New System.Drawing.Size(113, 33)
        Me.suivant3.TabIndex = 22
        Me.suivant3.Text = "Suivant"
        Me.suivant3.UseVisualStyleBackColor = False
        '
        'precedent2
        '
        Me.precedent2.BackColor = System.Drawing.SystemColors.Control
        Me.precedent2.Cursor = System.Windows.Forms.Cursors.Default
        Me.precedent2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.precedent2.Location = New System.Drawing.Point(275, 200)
        Me.precedent2.Name = "precedent2"
        Me.precedent2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.precedent2.Size = New System.Drawing.Size(113, 33)
        Me.precedent2.TabIndex = 21
        Me.precedent2.Text = "Précèdent"
        Me.precedent2.UseVisualStyleBackColor = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(25, 31)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.Size = New System.Drawing.Size(441, 161)
        Me.RichTextBox1.TabIndex = 23
        Me.RichTextBox1.Text = "1. Rencontre Multi Joueur, cliquez sur l'Engagement (affichage). " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Choisissez un pays, puis une fonction pour votre ba" & _
    "teau. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Sélectionnez un navire en cliquant sur le croquis." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4. Choisissez la position da" & _
    "ns la division pour votre navire. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5. Choisissez les armes pour votre " & _
    "navire." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6. Cliquez sur l'ancre et le jeu commence."
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.precedent1)
        Me.Frame3.Controls.Add(Me.parcourir)
        Me.Frame3.Controls.Add(Me.cheminjeu)
        Me.Frame3.Controls.Add(Me.suivant2)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(40, 64)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(521, 249)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Etape 2/6"
        '
        'precedent1
        '
        Me.precedent1.BackColor = System.Drawing.SystemColors.Control
        Me.precedent1.Cursor = System.Windows.Forms.Cursors.Default
        Me.precedent1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.precedent1.Location = New System.Drawing.Point(272, 200)
        Me.precedent1.Name = "precedent1"
        Me.precedent1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.precedent1.Size = New System.Drawing.Size(113, 33)
        Me.precedent1.TabIndex = 19
        Me.precedent1.Text = "Précèdent"
        Me.precedent1.UseVisualStyleBackColor = False
        '
        'parcourir
        '
        Me.parcourir.BackColor = System.Drawing.SystemColors.Control
        Me.parcourir.Cursor = System.Windows.Forms.Cursors.Default
        Me.parcourir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.parcourir.Location = New System.Drawing.Point(384, 96)
        Me.parcourir.Name = "parcourir"
        Me.parcourir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.parcourir.Size = New System.Drawing.Size(105, 25)
        Me.parcourir.TabIndex = 17
        Me.parcourir.Text = "Parcourir"
        Me.parcourir.UseVisualStyleBackColor = False
        '
        'cheminjeu
        '
        Me.cheminjeu.AcceptsReturn = True
        Me.cheminjeu.BackColor = System.Drawing.SystemColors.Window
        Me.cheminjeu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.cheminjeu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cheminjeu.Location = New System.Drawing.Point(32, 96)
        Me.cheminjeu.MaxLength = 0
        Me.cheminjeu.Name = "cheminjeu"
        Me.cheminjeu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cheminjeu.Size = New System.Drawing.Size(345, 21)
        Me.cheminjeu.TabIndex = 16
        Me.cheminjeu.Text = "Text1"
        '
        'suivant2
        '
        Me.suivant2.BackColor = System.Drawing.SystemColors.Control
        Me.suivant2.Cursor = System.Windows.Forms.Cursors.Default
        Me.suivant2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.suivant2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.suivant2.Location = New System.Drawing.Point(392, 200)
        Me.suivant2.Name = "suivant2"
        Me.suivant2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.suivant2.Size = New System.Drawing.Size(113, 33)
        Me.suivant2.TabIndex = 15
        Me.suivant2.Text = "Suivant"
        Me.suivant2.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(32, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(449, 33)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Indiquez oû se trouve sur votre disque dur le fichier de votre jeu qui se nomme: S" & _
    "im.exe"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.host)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.suivant1)
        Me.Frame2.Controls.Add(Me.Button1)
        Me.Frame2.Controls.Add(Me._dc_1)
        Me.Frame2.Controls.Add(Me._sh2_0)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(40, 64)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(521, 249)
        Me.Frame2.TabIndex = 7
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Etape 1/6"
        '
        'host
        '
        Me.host.AutoSize = True
        Me.host.Location = New System.Drawing.Point(72, 135)
        Me.host.Name = "host"
        Me.host.Size = New System.Drawing.Size(45, 17)
        Me.host.TabIndex = 17
        Me.host.Text = "Oui"
        Me.host.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(48, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(209, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Etes vous le Hosteur ?"
        '
        'suivant1
        '
        Me.suivant1.Location = New System.Drawing.Point(390, 198)
        Me.suivant1.Name = "suivant1"
        Me.suivant1.Size = New System.Drawing.Size(104, 34)
        Me.suivant1.TabIndex = 15
        Me.suivant1.Text = "SUIVANT"
        Me.suivant1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(275, 198)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 34)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "EXIT"
        Me.Button1.UseVisualStyleBackColor = True
        '
        '_dc_1
        '
        Me._dc_1.BackColor = System.Drawing.SystemColors.Control
        Me._dc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._dc_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dc.SetIndex(Me._dc_1, CType(1, Short))
        Me._dc_1.Location = New System.Drawing.Point(72, 77)
        Me._dc_1.Name = "_dc_1"
        Me._dc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._dc_1.Size = New System.Drawing.Size(217, 25)
        Me._dc_1.TabIndex = 9
        Me._dc_1.Text = "Destroyer Command"
        Me._dc_1.UseVisualStyleBackColor = False
        '
        '_sh2_0
        '
        Me._sh2_0.BackColor = System.Drawing.SystemColors.Control
        Me._sh2_0.Checked = True
        Me._sh2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._sh2_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._sh2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sh2.SetIndex(Me._sh2_0, CType(0, Short))
        Me._sh2_0.Location = New System.Drawing.Point(72, 56)
        Me._sh2_0.Name = "_sh2_0"
        Me._sh2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._sh2_0.Size = New System.Drawing.Size(217, 25)
        Me._sh2_0.TabIndex = 8
        Me._sh2_0.TabStop = True
        Me._sh2_0.Text = "Silent Hunter 2"
        Me._sh2_0.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(48, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(209, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Vous jouez a quel jeu ?"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(104, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(401, 25)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "SH2/DC  rencontre multijoueur ObvaRa.com"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(488, 344)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 14)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Crée parElrarex"
        '
        'frame6
        '
        Me.frame6.BackColor = System.Drawing.SystemColors.Control
        Me.frame6.CausesValidation = False
        Me.frame6.Controls.Add(Me.nbss)
        Me.frame6.Controls.Add(Me.SS)
        Me.frame6.Controls.Add(Me.nbdd)
        Me.frame6.Controls.Add(Me.DD)
        Me.frame6.Controls.Add(Me.infoscarte1)
        Me.frame6.Controls.Add(Me.password)
        Me.frame6.Controls.Add(Me.pass)
        Me.frame6.Controls.Add(Me.Button2)
        Me.frame6.Controls.Add(Me.Button3)
        Me.frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame6.Location = New System.Drawing.Point(40, 64)
        Me.frame6.Name = "frame6"
        Me.frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame6.Size = New System.Drawing.Size(521, 249)
        Me.frame6.TabIndex = 38
        Me.frame6.TabStop = False
        Me.frame6.Text = "Etape 5/6"
        Me.frame6.Visible = False
        '
        'nbss
        '
        Me.nbss.AutoSize = True
        Me.nbss.Location = New System.Drawing.Point(130, 117)
        Me.nbss.Name = "nbss"
        Me.nbss.Size = New System.Drawing.Size(83, 13)
        Me.nbss.TabIndex = 36
        Me.nbss.Text = "Nb de Soums"
        Me.nbss.Visible = False
        '
        'SS
        '
        Me.SS.Location = New System.Drawing.Point(214, 114)
        Me.SS.Name = "SS"
        Me.SS.Size = New System.Drawing.Size(113, 21)
        Me.SS.TabIndex = 35
        Me.SS.Visible = False
        '
        'nbdd
        '
        Me.nbdd.AutoSize = True
        Me.nbdd.Location = New System.Drawing.Point(152, 93)
        Me.nbdd.Name = "nbdd"
        Me.nbdd.Size = New System.Drawing.Size(62, 13)
        Me.nbdd.TabIndex = 34
        Me.nbdd.Text = "Nb de DD"
        Me.nbdd.Visible = False
        '
        'DD
        '
        Me.DD.Location = New System.Drawing.Point(214, 89)
        Me.DD.Name = "DD"
        Me.DD.Size = New System.Drawing.Size(113, 21)
        Me.DD.TabIndex = 33
        Me.DD.Visible = False
        '
        'infoscarte1
        '
        Me.infoscarte1.AutoSize = True
        Me.infoscarte1.Location = New System.Drawing.Point(36, 30)
        Me.infoscarte1.Name = "infoscarte1"
        Me.infoscarte1.Size = New System.Drawing.Size(414, 13)
        Me.infoscarte1.TabIndex = 31
        Me.infoscarte1.Text = "Attendez que le hosteur est généré la carte pour appuyer sur SUIVANT"
        '
        'password
        '
        Me.password.AutoSize = True
        Me.password.Location = New System.Drawing.Point(152, 141)
        Me.password.Name = "password"
        Me.password.Size = New System.Drawing.Size(61, 13)
        Me.password.TabIndex = 30
        Me.password.Text = "Password"
        Me.password.Visible = False
        '
        'pass
        '
        Me.pass.Location = New System.Drawing.Point(214, 138)
        Me.pass.Name = "pass"
        Me.pass.Size = New System.Drawing.Size(113, 21)
        Me.pass.TabIndex = 29
        Me.pass.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(272, 200)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(113, 33)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "Précèdent"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Location = New System.Drawing.Point(392, 200)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(113, 33)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Suivant"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.CausesValidation = False
        Me.Frame7.Controls.Add(Me.WebBrowser1)
        Me.Frame7.Controls.Add(Me.infoscarte2)
        Me.Frame7.Controls.Add(Me.Button4)
        Me.Frame7.Controls.Add(Me.RUN)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(40, 64)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(521, 249)
        Me.Frame7.TabIndex = 39
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Etape 6/6"
        Me.Frame7.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(32, 150)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(137, 82)
        Me.WebBrowser1.TabIndex = 28
        Me.WebBrowser1.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowser1.Visible = False
        '
        'infoscarte2
        '
        Me.infoscarte2.AutoSize = True
        Me.infoscarte2.Location = New System.Drawing.Point(30, 34)
        Me.infoscarte2.Name = "infoscarte2"
        Me.infoscarte2.Size = New System.Drawing.Size(80, 13)
        Me.infoscarte2.TabIndex = 27
        Me.infoscarte2.Text = "Un instant ..."
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.Location = New System.Drawing.Point(272, 200)
        Me.Button4.Name = "Button4"
        Me.Button4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button4.Size = New System.Drawing.Size(113, 33)
        Me.Button4.TabIndex = 26
        Me.Button4.Text = "Précèdent"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'RUN
        '
        Me.RUN.BackColor = System.Drawing.SystemColors.Control
        Me.RUN.Cursor = System.Windows.Forms.Cursors.Default
        Me.RUN.Enabled = False
        Me.RUN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RUN.Location = New System.Drawing.Point(392, 200)
        Me.RUN.Name = "RUN"
        Me.RUN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RUN.Size = New System.Drawing.Size(113, 33)
        Me.RUN.TabIndex = 25
        Me.RUN.Text = "GO"
        Me.RUN.UseVisualStyleBackColor = False
        '
        'Ralterix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(604, 367)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.frame6)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Highlight
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(16, 36)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Ralterix"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SH2/DC ObvaRa.com"
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sh2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frame6.ResumeLayout(False)
        Me.frame6.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents suivant1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Button2 As System.Windows.Forms.Button
	Public WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents pass As System.Windows.Forms.TextBox
	Friend WithEvents password As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents Button4 As System.Windows.Forms.Button
	Public WithEvents RUN As System.Windows.Forms.Button
	Public WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents host As System.Windows.Forms.CheckBox
	Friend WithEvents infoscarte1 As System.Windows.Forms.Label
	Friend WithEvents nbdd As System.Windows.Forms.Label
	Friend WithEvents DD As System.Windows.Forms.TextBox
	Friend WithEvents infoscarte2 As System.Windows.Forms.Label
	Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
	Friend WithEvents nbss As System.Windows.Forms.Label
	Friend WithEvents SS As System.Windows.Forms.TextBox
#End Region 
End Class

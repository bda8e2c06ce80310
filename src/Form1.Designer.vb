<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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
        Me.components = New System.ComponentModel.Container
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel25 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox25 = New System.Windows.Forms.CheckBox
        Me.CheckBox26 = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox22 = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Button15 = New System.Windows.Forms.Button
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Button16 = New System.Windows.Forms.Button
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel25.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TableLayoutPanel21.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripDropDownButton1, Me.ToolStripButton4})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 0
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Text = "Options"
        Me.ToolStripButton1.ToolTipText = "Change the program's options"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Text = "Database"
        Me.ToolStripButton2.ToolTipText = "Create the airport database from your sim's scenery"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Text = "Lookup"
        Me.ToolStripButton3.ToolTipText = "Find an airport by its name or city"
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Text = "Degree display"
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14})
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Text = "Decimal degrees"
        Me.ToolStripMenuItem12.Checked = True
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Text = "Degrees and minutes"
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Text = "Degrees, minutes and seconds"
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Text = "About"
        Me.ToolStripButton4.ToolTipText = "About Destination Finder"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripButton6})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.TabIndex = 1
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Text = "Random start"
        Me.ToolStripButton5.ToolTipText = "Choose a random start airport that meets the criteria"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Text = "Random destination"
        Me.ToolStripButton6.ToolTipText = "Choose a random destination airport that meets the criteria"
        Me.ToolStripButton6.Name = "ToolStripButton6"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Visible = False
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 2
        '
        'TableLayoutPanel25
        '
        Me.TableLayoutPanel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel25.ColumnCount = 3
        Me.TableLayoutPanel25.RowCount = 1
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel25.Controls.Add(Me.TableLayoutPanel15, 0, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.TableLayoutPanel16, 1, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.TableLayoutPanel23, 2, 0)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.TabIndex = 3
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.RowCount = 6
        Me.TableLayoutPanel15.AutoSize = True
        Me.TableLayoutPanel15.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox4, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox5, 0, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox6, 0, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox15, 0, 4)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox7, 0, 5)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.TabIndex = 4
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 1
        Me.TableLayoutPanel16.RowCount = 6
        Me.TableLayoutPanel16.AutoSize = True
        Me.TableLayoutPanel16.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel16.Controls.Add(Me.GroupBox8, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.GroupBox10, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.GroupBox11, 0, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.GroupBox12, 0, 3)
        Me.TableLayoutPanel16.Controls.Add(Me.GroupBox13, 0, 4)
        Me.TableLayoutPanel16.Controls.Add(Me.GroupBox9, 0, 5)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.TabIndex = 5
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.ColumnCount = 1
        Me.TableLayoutPanel23.RowCount = 3
        Me.TableLayoutPanel23.AutoSize = True
        Me.TableLayoutPanel23.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel23.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel23.Controls.Add(Me.GroupBox14, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.GroupBox3, 0, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.TableLayoutPanel10, 0, 2)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Text = "Airport IDs"
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 7
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox4, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button7, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label8, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox5, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label23, 0, 3)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label23, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Text = "Start"
        Me.Label1.AutoSize = True
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 9
        '
        'ComboBox4
        '
        Me.ComboBox4.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.TabIndex = 10
        '
        'Button7
        '
        Me.Button7.Text = "FS"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.Text = ""
        Me.Label8.AutoSize = True
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Text = "Destination"
        Me.Label2.AutoSize = True
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 13
        '
        'ComboBox5
        '
        Me.ComboBox5.Size = New System.Drawing.Size(80, 21)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.TabIndex = 14
        '
        'Label23
        '
        Me.Label23.Text = ""
        Me.Label23.AutoSize = True
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 15
        '
        'GroupBox4
        '
        Me.GroupBox4.Text = "Distance (nm)"
        Me.GroupBox4.AutoSize = True
        Me.GroupBox4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabIndex = 16
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox6, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8, 5, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.Text = "Target"
        Me.Label3.AutoSize = True
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 18
        '
        'TextBox3
        '
        Me.TextBox3.Size = New System.Drawing.Size(45, 20)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.Text = "Min"
        Me.Label9.AutoSize = True
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 20
        '
        'TextBox6
        '
        Me.TextBox6.Size = New System.Drawing.Size(45, 20)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.Text = "Max"
        Me.Label10.AutoSize = True
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 22
        '
        'TextBox8
        '
        Me.TextBox8.Size = New System.Drawing.Size(45, 20)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.TabIndex = 23
        '
        'GroupBox5
        '
        Me.GroupBox5.Text = "Heading (degrees, or N, NE, E ...)"
        Me.GroupBox5.AutoSize = True
        Me.GroupBox5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabIndex = 24
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox4, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox9, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox10, 5, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.Text = "Heading"
        Me.Label11.AutoSize = True
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 26
        '
        'TextBox4
        '
        Me.TextBox4.Size = New System.Drawing.Size(45, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.TabIndex = 27
        '
        'Label12
        '
        Me.Label12.Text = "Min"
        Me.Label12.AutoSize = True
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 28
        '
        'TextBox9
        '
        Me.TextBox9.Size = New System.Drawing.Size(45, 20)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.TabIndex = 29
        '
        'Label13
        '
        Me.Label13.Text = "Max"
        Me.Label13.AutoSize = True
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 30
        '
        'TextBox10
        '
        Me.TextBox10.Size = New System.Drawing.Size(45, 20)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.TabIndex = 31
        '
        'GroupBox6
        '
        Me.GroupBox6.Text = "Sim"
        Me.GroupBox6.AutoSize = True
        Me.GroupBox6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabIndex = 32
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel4.Controls.Add(Me.RadioButton9, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.RadioButton8, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.RadioButton4, 2, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.TabIndex = 33
        '
        'RadioButton9
        '
        Me.RadioButton9.Text = "FSX"
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.TabIndex = 34
        '
        'RadioButton8
        '
        Me.RadioButton8.Text = "FS9"
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.TabIndex = 35
        '
        'RadioButton4
        '
        Me.RadioButton4.Text = "FS2002"
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.TabIndex = 36
        '
        'GroupBox15
        '
        Me.GroupBox15.Text = "Time enroute"
        Me.GroupBox15.AutoSize = True
        Me.GroupBox15.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox15.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabIndex = 37
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel5.Controls.Add(Me.Label15, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TextBox11, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label16, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TextBox12, 3, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.TabIndex = 38
        '
        'Label15
        '
        Me.Label15.Text = "Speed (kt)"
        Me.Label15.AutoSize = True
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 39
        '
        'TextBox11
        '
        Me.TextBox11.Size = New System.Drawing.Size(45, 20)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.TabIndex = 40
        '
        'Label16
        '
        Me.Label16.Text = "Extra (min)"
        Me.Label16.AutoSize = True
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 41
        '
        'TextBox12
        '
        Me.TextBox12.Size = New System.Drawing.Size(45, 20)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.TabIndex = 42
        '
        'GroupBox7
        '
        Me.GroupBox7.Text = "Results"
        Me.GroupBox7.AutoSize = True
        Me.GroupBox7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Controls.Add(Me.TableLayoutPanel18)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabIndex = 43
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 2
        Me.TableLayoutPanel18.RowCount = 1
        Me.TableLayoutPanel18.AutoSize = True
        Me.TableLayoutPanel18.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel18.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.NumericUpDown1, 1, 0)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.TabIndex = 44
        '
        'Label7
        '
        Me.Label7.Text = "Number of results"
        Me.Label7.AutoSize = True
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 45
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.TabIndex = 46
        Me.NumericUpDown1.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'GroupBox8
        '
        Me.GroupBox8.Text = "Runway length and elevation (ft)"
        Me.GroupBox8.AutoSize = True
        Me.GroupBox8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Controls.Add(Me.TableLayoutPanel11)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabIndex = 47
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 4
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.AutoSize = True
        Me.TableLayoutPanel11.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel11.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBox1, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBox2, 3, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label14, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBox7, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label6, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBox5, 3, 1)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.TabIndex = 48
        '
        'Label4
        '
        Me.Label4.Text = "Min length"
        Me.Label4.AutoSize = True
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 49
        '
        'TextBox1
        '
        Me.TextBox1.Size = New System.Drawing.Size(45, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 50
        '
        'Label5
        '
        Me.Label5.Text = "Max length"
        Me.Label5.AutoSize = True
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 51
        '
        'TextBox2
        '
        Me.TextBox2.Size = New System.Drawing.Size(45, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TabIndex = 52
        '
        'Label14
        '
        Me.Label14.Text = "Min elevation"
        Me.Label14.AutoSize = True
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 53
        '
        'TextBox7
        '
        Me.TextBox7.Size = New System.Drawing.Size(45, 20)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.TabIndex = 54
        '
        'Label6
        '
        Me.Label6.Text = "Max elevation"
        Me.Label6.AutoSize = True
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 55
        '
        'TextBox5
        '
        Me.TextBox5.Size = New System.Drawing.Size(45, 20)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.TabIndex = 56
        '
        'GroupBox10
        '
        Me.GroupBox10.Text = "Surface"
        Me.GroupBox10.AutoSize = True
        Me.GroupBox10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox10.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabIndex = 57
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel6.Controls.Add(Me.RadioButton1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.RadioButton2, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.RadioButton3, 2, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.TabIndex = 58
        '
        'RadioButton1
        '
        Me.RadioButton1.Text = "Hard"
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabIndex = 59
        '
        'RadioButton2
        '
        Me.RadioButton2.Text = "Soft"
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabIndex = 60
        '
        'RadioButton3
        '
        Me.RadioButton3.Text = "Either"
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabIndex = 61
        '
        'GroupBox11
        '
        Me.GroupBox11.Text = "Civil / military"
        Me.GroupBox11.AutoSize = True
        Me.GroupBox11.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox11.Controls.Add(Me.TableLayoutPanel12)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabIndex = 62
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 3
        Me.TableLayoutPanel12.RowCount = 1
        Me.TableLayoutPanel12.AutoSize = True
        Me.TableLayoutPanel12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel12.Controls.Add(Me.RadioButton5, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.RadioButton6, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.RadioButton7, 2, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.TabIndex = 63
        '
        'RadioButton5
        '
        Me.RadioButton5.Text = "Civil"
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.TabIndex = 64
        '
        'RadioButton6
        '
        Me.RadioButton6.Text = "Military"
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.TabIndex = 65
        '
        'RadioButton7
        '
        Me.RadioButton7.Text = "Either"
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.TabIndex = 66
        '
        'GroupBox12
        '
        Me.GroupBox12.Text = "Tower"
        Me.GroupBox12.AutoSize = True
        Me.GroupBox12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox12.Controls.Add(Me.TableLayoutPanel13)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabIndex = 67
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 3
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.AutoSize = True
        Me.TableLayoutPanel13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel13.Controls.Add(Me.RadioButton10, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.RadioButton11, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.RadioButton12, 2, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.TabIndex = 68
        '
        'RadioButton10
        '
        Me.RadioButton10.Text = "Tower"
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.TabIndex = 69
        '
        'RadioButton11
        '
        Me.RadioButton11.Text = "No tower"
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.TabIndex = 70
        '
        'RadioButton12
        '
        Me.RadioButton12.Text = "Either"
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Checked = True
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.TabIndex = 71
        '
        'GroupBox13
        '
        Me.GroupBox13.Text = "Runways"
        Me.GroupBox13.AutoSize = True
        Me.GroupBox13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox13.Controls.Add(Me.TableLayoutPanel21)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabIndex = 72
        '
        'TableLayoutPanel21
        '
        Me.TableLayoutPanel21.ColumnCount = 1
        Me.TableLayoutPanel21.RowCount = 3
        Me.TableLayoutPanel21.AutoSize = True
        Me.TableLayoutPanel21.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel21.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel21.Controls.Add(Me.CheckBox1, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.CheckBox25, 0, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.CheckBox26, 0, 2)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.TabIndex = 73
        '
        'CheckBox1
        '
        Me.CheckBox1.Text = "Has ILS"
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 74
        '
        'CheckBox25
        '
        Me.CheckBox25.Text = "A runway open for landing"
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.TabIndex = 75
        '
        'CheckBox26
        '
        Me.CheckBox26.Text = "A runway open for takeoff"
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.TabIndex = 76
        '
        'GroupBox9
        '
        Me.GroupBox9.Text = "Scenarios"
        Me.GroupBox9.AutoSize = True
        Me.GroupBox9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Controls.Add(Me.TableLayoutPanel17)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabIndex = 77
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 3
        Me.TableLayoutPanel17.RowCount = 1
        Me.TableLayoutPanel17.AutoSize = True
        Me.TableLayoutPanel17.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel17.Controls.Add(Me.ComboBox3, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Button17, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Button19, 2, 0)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.TabIndex = 78
        '
        'ComboBox3
        '
        Me.ComboBox3.Size = New System.Drawing.Size(90, 21)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.TabIndex = 79
        '
        'Button17
        '
        Me.Button17.Text = "Save"
        Me.Button17.Size = New System.Drawing.Size(50, 23)
        Me.Button17.Name = "Button17"
        Me.Button17.TabIndex = 80
        '
        'Button19
        '
        Me.Button19.Text = "Delete"
        Me.Button19.Size = New System.Drawing.Size(50, 23)
        Me.Button19.Enabled = False
        Me.Button19.Name = "Button19"
        Me.Button19.TabIndex = 81
        '
        'GroupBox14
        '
        Me.GroupBox14.Text = "Parking"
        Me.GroupBox14.AutoSize = True
        Me.GroupBox14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox14.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabIndex = 82
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.RowCount = 13
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.Controls.Add(Me.Label17, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label18, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox13, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox2, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox12, 0, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox3, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox14, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox4, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox15, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox5, 0, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox16, 1, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox6, 0, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox17, 1, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox7, 0, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox18, 1, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox8, 0, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox19, 1, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox9, 0, 10)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox20, 1, 10)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox10, 0, 11)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox21, 1, 11)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox11, 0, 12)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBox22, 1, 12)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.TabIndex = 83
        '
        'Label17
        '
        Me.Label17.Text = "Must have"
        Me.Label17.AutoSize = True
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 84
        '
        'Label18
        '
        Me.Label18.Text = "Must not have"
        Me.Label18.AutoSize = True
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 85
        '
        'CheckBox13
        '
        Me.CheckBox13.Text = "Any parking"
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.TabIndex = 86
        '
        'CheckBox2
        '
        Me.CheckBox2.Text = "Any GA ramp"
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 87
        '
        'CheckBox12
        '
        Me.CheckBox12.Text = "Any gate"
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.TabIndex = 88
        '
        'CheckBox3
        '
        Me.CheckBox3.Text = "GA ramp small"
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 89
        '
        'CheckBox14
        '
        Me.CheckBox14.Text = "No GA ramp small"
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.TabIndex = 90
        '
        'CheckBox4
        '
        Me.CheckBox4.Text = "GA ramp medium"
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabIndex = 91
        '
        'CheckBox15
        '
        Me.CheckBox15.Text = "No GA ramp medium"
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.TabIndex = 92
        '
        'CheckBox5
        '
        Me.CheckBox5.Text = "GA ramp large"
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.TabIndex = 93
        '
        'CheckBox16
        '
        Me.CheckBox16.Text = "No GA ramp large"
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.TabIndex = 94
        '
        'CheckBox6
        '
        Me.CheckBox6.Text = "Cargo ramp"
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabIndex = 95
        '
        'CheckBox17
        '
        Me.CheckBox17.Text = "No cargo ramp"
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.TabIndex = 96
        '
        'CheckBox7
        '
        Me.CheckBox7.Text = "Military cargo"
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.TabIndex = 97
        '
        'CheckBox18
        '
        Me.CheckBox18.Text = "No military cargo"
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.TabIndex = 98
        '
        'CheckBox8
        '
        Me.CheckBox8.Text = "Military combat"
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.TabIndex = 99
        '
        'CheckBox19
        '
        Me.CheckBox19.Text = "No military combat"
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.TabIndex = 100
        '
        'CheckBox9
        '
        Me.CheckBox9.Text = "Gate small"
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.TabIndex = 101
        '
        'CheckBox20
        '
        Me.CheckBox20.Text = "No gate small"
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.TabIndex = 102
        '
        'CheckBox10
        '
        Me.CheckBox10.Text = "Gate medium"
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.TabIndex = 103
        '
        'CheckBox21
        '
        Me.CheckBox21.Text = "No gate medium"
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.TabIndex = 104
        '
        'CheckBox11
        '
        Me.CheckBox11.Text = "Gate heavy"
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.TabIndex = 105
        '
        'CheckBox22
        '
        Me.CheckBox22.Text = "No gate heavy"
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.TabIndex = 106
        '
        'GroupBox3
        '
        Me.GroupBox3.Text = "Country / state"
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 107
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel9.Controls.Add(Me.ComboBox1, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button15, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ComboBox2, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Button16, 1, 1)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.TabIndex = 108
        '
        'ComboBox1
        '
        Me.ComboBox1.Size = New System.Drawing.Size(170, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabIndex = 109
        '
        'Button15
        '
        Me.Button15.Text = "Clear"
        Me.Button15.Size = New System.Drawing.Size(50, 23)
        Me.Button15.Name = "Button15"
        Me.Button15.TabIndex = 110
        '
        'ComboBox2
        '
        Me.ComboBox2.Size = New System.Drawing.Size(170, 21)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.TabIndex = 111
        '
        'Button16
        '
        Me.Button16.Text = "Clear"
        Me.Button16.Size = New System.Drawing.Size(50, 23)
        Me.Button16.Name = "Button16"
        Me.Button16.TabIndex = 112
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel10.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Button6, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Button2, 2, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.TabIndex = 113
        '
        'Button1
        '
        Me.Button1.Text = "Go"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 114
        '
        'Button6
        '
        Me.Button6.Text = "Readme"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 115
        '
        'Button2
        '
        Me.Button2.Text = "Exit"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 116
        '
        'Form1
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 546)
        Me.Controls.Add(Me.TableLayoutPanel25)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Destination Finder"
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TableLayoutPanel21.ResumeLayout(False)
        Me.TableLayoutPanel21.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel23.ResumeLayout(False)
        Me.TableLayoutPanel23.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.TableLayoutPanel25.ResumeLayout(False)
        Me.TableLayoutPanel25.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label

    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel20 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel23 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel21 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CheckBox26 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox25 As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formOptions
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
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TableLayoutPanel25 = New System.Windows.Forms.TableLayoutPanel
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.TextBox29 = New System.Windows.Forms.TextBox
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Label54 = New System.Windows.Forms.Label
        Me.TextBox30 = New System.Windows.Forms.TextBox
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.Label55 = New System.Windows.Forms.Label
        Me.TextBox31 = New System.Windows.Forms.TextBox
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown
        Me.Label48 = New System.Windows.Forms.Label
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.Label31 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label33 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.TableLayoutPanel22 = New System.Windows.Forms.TableLayoutPanel
        Me.Label46 = New System.Windows.Forms.Label
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.TextBox24 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.TextBox25 = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.Label36 = New System.Windows.Forms.Label
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel
        Me.Label49 = New System.Windows.Forms.Label
        Me.TextBox28 = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.TextBox27 = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.Label39 = New System.Windows.Forms.Label
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Size")
        TreeNode1.Tag = "4"
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Activity")
        TreeNode2.Tag = "7"
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Type")
        TreeNode3.Tag = "8"
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Closed")
        TreeNode4.Tag = "9"
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Civil / military")
        TreeNode5.Tag = "13"
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Surfaces")
        TreeNode6.Tag = "14"
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Military airfields")
        TreeNode7.Tag = "18"
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("FS paths")
        TreeNode8.Tag = "25"
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Start-up")
        TreeNode9.Tag = "3"
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("My file")
        TreeNode10.Tag = "6"
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tooltips")
        TreeNode11.Tag = "10"
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Fonts")
        TreeNode12.Tag = "11"
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Results")
        TreeNode13.Tag = "5"
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Excluded countries")
        TreeNode14.Tag = "1"
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Airport descriptions", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7})
        TreeNode15.Tag = "99"
        Me.TableLayoutPanel12.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel25.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel22.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel24.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.TreeView1, 0, 0)
        Me.TableLayoutPanel12.SetRowSpan(Me.TreeView1, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.TabIndex = 0
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Controls.Add(Me.TableLayoutPanel25)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel5)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel22)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel6)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel7)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel8)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel9)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel24)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel10)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel11)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Size = New System.Drawing.Size(400, 32)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Text = "Close"
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Text = "Save"
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 5
        '
        'TableLayoutPanel25
        '
        Me.TableLayoutPanel25.ColumnCount = 4
        Me.TableLayoutPanel25.RowCount = 5
        Me.TableLayoutPanel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel25.AutoScroll = True
        Me.TableLayoutPanel25.Visible = False
        Me.TableLayoutPanel25.Tag = "25"
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel25.Controls.Add(Me.Label52, 0, 0)
        Me.TableLayoutPanel25.SetColumnSpan(Me.Label52, 4)
        Me.TableLayoutPanel25.Controls.Add(Me.Label53, 0, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.TextBox29, 1, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Button23, 2, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Button24, 3, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Label54, 0, 2)
        Me.TableLayoutPanel25.Controls.Add(Me.TextBox30, 1, 2)
        Me.TableLayoutPanel25.Controls.Add(Me.Button25, 2, 2)
        Me.TableLayoutPanel25.Controls.Add(Me.Button26, 3, 2)
        Me.TableLayoutPanel25.Controls.Add(Me.Label55, 0, 3)
        Me.TableLayoutPanel25.Controls.Add(Me.TextBox31, 1, 3)
        Me.TableLayoutPanel25.Controls.Add(Me.Button27, 2, 3)
        Me.TableLayoutPanel25.Controls.Add(Me.Button28, 3, 3)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.TabIndex = 6
        '
        'Label52
        '
        Me.Label52.Text = "The root folders of your FS installations"
        Me.Label52.AutoSize = True
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label52.Name = "Label52"
        Me.Label52.TabIndex = 7
        '
        'Label53
        '
        Me.Label53.Text = "FS9"
        Me.Label53.AutoSize = True
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label53.Name = "Label53"
        Me.Label53.TabIndex = 8
        '
        'TextBox29
        '
        Me.TextBox29.Size = New System.Drawing.Size(250, 20)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.TabIndex = 9
        '
        'Button23
        '
        Me.Button23.Text = "Browse"
        Me.Button23.Size = New System.Drawing.Size(75, 23)
        Me.Button23.Name = "Button23"
        Me.Button23.TabIndex = 10
        '
        'Button24
        '
        Me.Button24.Text = "Open folder"
        Me.Button24.Size = New System.Drawing.Size(85, 23)
        Me.Button24.Name = "Button24"
        Me.Button24.TabIndex = 11
        '
        'Label54
        '
        Me.Label54.Text = "FSX"
        Me.Label54.AutoSize = True
        Me.Label54.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label54.Name = "Label54"
        Me.Label54.TabIndex = 12
        '
        'TextBox30
        '
        Me.TextBox30.Size = New System.Drawing.Size(250, 20)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.TabIndex = 13
        '
        'Button25
        '
        Me.Button25.Text = "Browse"
        Me.Button25.Size = New System.Drawing.Size(75, 23)
        Me.Button25.Name = "Button25"
        Me.Button25.TabIndex = 14
        '
        'Button26
        '
        Me.Button26.Text = "Open folder"
        Me.Button26.Size = New System.Drawing.Size(85, 23)
        Me.Button26.Name = "Button26"
        Me.Button26.TabIndex = 15
        '
        'Label55
        '
        Me.Label55.Text = "FS2002"
        Me.Label55.AutoSize = True
        Me.Label55.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label55.Name = "Label55"
        Me.Label55.TabIndex = 16
        '
        'TextBox31
        '
        Me.TextBox31.Size = New System.Drawing.Size(250, 20)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.TabIndex = 17
        '
        'Button27
        '
        Me.Button27.Text = "Browse"
        Me.Button27.Size = New System.Drawing.Size(75, 23)
        Me.Button27.Name = "Button27"
        Me.Button27.TabIndex = 18
        '
        'Button28
        '
        Me.Button28.Text = "Open folder"
        Me.Button28.Size = New System.Drawing.Size(85, 23)
        Me.Button28.Name = "Button28"
        Me.Button28.TabIndex = 19
        '
        'FolderBrowserDialog1
        '
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.Visible = False
        Me.TableLayoutPanel1.Tag = "3"
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.RadioButton1, 0, 1)
        Me.TableLayoutPanel1.SetColumnSpan(Me.RadioButton1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.RadioButton2, 0, 2)
        Me.TableLayoutPanel1.SetColumnSpan(Me.RadioButton2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.RadioButton3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox1, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.Text = "When the program starts"
        Me.Label1.AutoSize = True
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 21
        '
        'RadioButton1
        '
        Me.RadioButton1.Text = "Start with a cleared form"
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabIndex = 22
        '
        'RadioButton2
        '
        Me.RadioButton2.Text = "Restore the last search criteria"
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabIndex = 23
        '
        'RadioButton3
        '
        Me.RadioButton3.Text = "Load this saved scenario:"
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabIndex = 24
        '
        'ComboBox1
        '
        Me.ComboBox1.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabIndex = 25
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.AutoScroll = True
        Me.TableLayoutPanel2.Visible = False
        Me.TableLayoutPanel2.Tag = "6"
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Button3, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.Text = "The file where the results grid saves airport and flight details (.htm or .html for a page)"
        Me.Label2.AutoSize = True
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 27
        '
        'TextBox2
        '
        Me.TextBox2.Size = New System.Drawing.Size(300, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TabIndex = 28
        '
        'Button3
        '
        Me.Button3.Text = "Browse"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 29
        '
        'OpenFileDialog1
        '
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.AutoScroll = True
        Me.TableLayoutPanel3.Visible = False
        Me.TableLayoutPanel3.Tag = "10"
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox1, 0, 0)
        Me.TableLayoutPanel3.SetColumnSpan(Me.CheckBox1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.NumericUpDown2, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.NumericUpDown1, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel6, 0, 3)
        Me.TableLayoutPanel3.SetColumnSpan(Me.Panel6, 2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.TabIndex = 30
        '
        'CheckBox1
        '
        Me.CheckBox1.Text = "Show tooltips"
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 31
        '
        'Label3
        '
        Me.Label3.Text = "Delay (seconds)"
        Me.Label3.AutoSize = True
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 32
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.Text = "Duration (seconds)"
        Me.Label4.AutoSize = True
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 34
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.TabIndex = 35
        '
        'Panel6
        '
        Me.Panel6.Size = New System.Drawing.Size(300, 80)
        Me.Panel6.Controls.Add(Me.CheckBox6)
        Me.Panel6.Controls.Add(Me.Label47)
        Me.Panel6.Controls.Add(Me.NumericUpDown4)
        Me.Panel6.Controls.Add(Me.Label48)
        Me.Panel6.Controls.Add(Me.NumericUpDown5)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.TabIndex = 36
        '
        'CheckBox6
        '
        Me.CheckBox6.Text = "Show airport details tooltips"
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(0, 0)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabIndex = 37
        '
        'Label47
        '
        Me.Label47.Text = "Delay (seconds)"
        Me.Label47.AutoSize = True
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label47.Location = New System.Drawing.Point(0, 30)
        Me.Label47.Name = "Label47"
        Me.Label47.TabIndex = 38
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown4.Location = New System.Drawing.Point(150, 28)
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.TabIndex = 39
        '
        'Label48
        '
        Me.Label48.Text = "Duration (seconds)"
        Me.Label48.AutoSize = True
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label48.Location = New System.Drawing.Point(0, 56)
        Me.Label48.Name = "Label48"
        Me.Label48.TabIndex = 40
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown5.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.NumericUpDown5.Location = New System.Drawing.Point(150, 54)
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.TabIndex = 41
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.AutoScroll = True
        Me.TableLayoutPanel4.Visible = False
        Me.TableLayoutPanel4.Tag = "11"
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel4.Controls.Add(Me.Label31, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Button4, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Button6, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label33, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Button5, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Button7, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label35, 0, 2)
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label35, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.CheckBox2, 0, 3)
        Me.TableLayoutPanel4.SetColumnSpan(Me.CheckBox2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.CheckBox4, 0, 4)
        Me.TableLayoutPanel4.SetColumnSpan(Me.CheckBox4, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.CheckBox5, 0, 5)
        Me.TableLayoutPanel4.SetColumnSpan(Me.CheckBox5, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.TabIndex = 42
        '
        'Label31
        '
        Me.Label31.Text = "Interface font"
        Me.Label31.AutoSize = True
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 43
        '
        'Button4
        '
        Me.Button4.Text = "Choose ..."
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 44
        '
        'Button6
        '
        Me.Button6.Text = "Default"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 45
        '
        'Label33
        '
        Me.Label33.Text = "Results grid font"
        Me.Label33.AutoSize = True
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 46
        '
        'Button5
        '
        Me.Button5.Text = "Choose ..."
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 47
        '
        'Button7
        '
        Me.Button7.Text = "Default"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 48
        '
        'Label35
        '
        Me.Label35.Text = "The results grid font can also follow the interface font:"
        Me.Label35.AutoSize = True
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 49
        '
        'CheckBox2
        '
        Me.CheckBox2.Text = "Results grid font same as interface font"
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 50
        '
        'CheckBox4
        '
        Me.CheckBox4.Text = "Scale the interface font with the window"
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabIndex = 51
        '
        'CheckBox5
        '
        Me.CheckBox5.Text = "Keep the interface font size"
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.TabIndex = 52
        '
        'FontDialog1
        '
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.AutoScroll = True
        Me.TableLayoutPanel5.Visible = False
        Me.TableLayoutPanel5.Tag = "5"
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel5.SetColumnSpan(Me.GroupBox1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel5.SetColumnSpan(Me.GroupBox2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox3, 0, 2)
        Me.TableLayoutPanel5.SetColumnSpan(Me.GroupBox3, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.NumericUpDown3, 1, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.TabIndex = 53
        '
        'GroupBox1
        '
        Me.GroupBox1.Text = "Results grid rows"
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 54
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.AutoSize = True
        Me.TableLayoutPanel13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel13.Controls.Add(Me.RadioButton5, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.RadioButton4, 1, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.TabIndex = 55
        '
        'RadioButton5
        '
        Me.RadioButton5.Text = "One line per result"
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.TabIndex = 56
        '
        'RadioButton4
        '
        Me.RadioButton4.Text = "Several lines per result"
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.TabIndex = 57
        '
        'GroupBox2
        '
        Me.GroupBox2.Text = "Empty columns"
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 58
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.AutoSize = True
        Me.TableLayoutPanel14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel14.Controls.Add(Me.RadioButton6, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.RadioButton7, 1, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.TabIndex = 59
        '
        'RadioButton6
        '
        Me.RadioButton6.Text = "Hide empty columns"
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.TabIndex = 60
        '
        'RadioButton7
        '
        Me.RadioButton7.Text = "Show all columns"
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.TabIndex = 61
        '
        'GroupBox3
        '
        Me.GroupBox3.Text = "Progress while searching"
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 62
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.AutoSize = True
        Me.TableLayoutPanel15.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel15.Controls.Add(Me.RadioButton8, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.RadioButton9, 1, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.TabIndex = 63
        '
        'RadioButton8
        '
        Me.RadioButton8.Text = "Show the progress bar"
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.TabIndex = 64
        '
        'RadioButton9
        '
        Me.RadioButton9.Text = "Hide the progress bar"
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.TabIndex = 65
        '
        'Label5
        '
        Me.Label5.Text = "Largest number of results"
        Me.Label5.AutoSize = True
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 66
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.TabIndex = 67
        '
        'TableLayoutPanel22
        '
        Me.TableLayoutPanel22.ColumnCount = 1
        Me.TableLayoutPanel22.RowCount = 3
        Me.TableLayoutPanel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel22.AutoScroll = True
        Me.TableLayoutPanel22.Visible = False
        Me.TableLayoutPanel22.Tag = "1"
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel22.Controls.Add(Me.Label46, 0, 0)
        Me.TableLayoutPanel22.Controls.Add(Me.CheckedListBox1, 0, 1)
        Me.TableLayoutPanel22.Controls.Add(Me.TableLayoutPanel23, 0, 2)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.TableLayoutPanel22.TabIndex = 68
        '
        'Label46
        '
        Me.Label46.Text = "Countries left out of searches (unless chosen as the country)"
        Me.Label46.AutoSize = True
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label46.Name = "Label46"
        Me.Label46.TabIndex = 69
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Size = New System.Drawing.Size(300, 200)
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.TabIndex = 70
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.ColumnCount = 2
        Me.TableLayoutPanel23.RowCount = 1
        Me.TableLayoutPanel23.AutoSize = True
        Me.TableLayoutPanel23.Controls.Add(Me.Button21, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Button22, 1, 0)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.TabIndex = 71
        '
        'Button21
        '
        Me.Button21.Text = "Tick all"
        Me.Button21.Size = New System.Drawing.Size(75, 23)
        Me.Button21.Name = "Button21"
        Me.Button21.TabIndex = 72
        '
        'Button22
        '
        Me.Button22.Text = "Tick none"
        Me.Button22.Size = New System.Drawing.Size(75, 23)
        Me.Button22.Name = "Button22"
        Me.Button22.TabIndex = 73
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.RowCount = 9
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.AutoScroll = True
        Me.TableLayoutPanel6.Visible = False
        Me.TableLayoutPanel6.Tag = "4"
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel6.SetColumnSpan(Me.Label6, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBox3, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBox4, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBox5, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label10, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBox6, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label11, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBox7, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.Label12, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBox8, 1, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label13, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBox9, 1, 7)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.TabIndex = 74
        '
        'Label6
        '
        Me.Label6.Text = "Airport size, by the longest runway (used by the Database Creator)"
        Me.Label6.AutoSize = True
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 75
        '
        'Label7
        '
        Me.Label7.Text = "Very large"
        Me.Label7.AutoSize = True
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 76
        '
        'TextBox3
        '
        Me.TextBox3.Size = New System.Drawing.Size(150, 20)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.TabIndex = 77
        '
        'Label8
        '
        Me.Label8.Text = "Large from (ft)"
        Me.Label8.AutoSize = True
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 78
        '
        'TextBox4
        '
        Me.TextBox4.Size = New System.Drawing.Size(150, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.TabIndex = 79
        '
        'Label9
        '
        Me.Label9.Text = "Large"
        Me.Label9.AutoSize = True
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 80
        '
        'TextBox5
        '
        Me.TextBox5.Size = New System.Drawing.Size(150, 20)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.TabIndex = 81
        '
        'Label10
        '
        Me.Label10.Text = "Medium from (ft)"
        Me.Label10.AutoSize = True
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 82
        '
        'TextBox6
        '
        Me.TextBox6.Size = New System.Drawing.Size(150, 20)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.TabIndex = 83
        '
        'Label11
        '
        Me.Label11.Text = "Medium"
        Me.Label11.AutoSize = True
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 84
        '
        'TextBox7
        '
        Me.TextBox7.Size = New System.Drawing.Size(150, 20)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.TabIndex = 85
        '
        'Label12
        '
        Me.Label12.Text = "Small from (ft)"
        Me.Label12.AutoSize = True
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 86
        '
        'TextBox8
        '
        Me.TextBox8.Size = New System.Drawing.Size(150, 20)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.TabIndex = 87
        '
        'Label13
        '
        Me.Label13.Text = "Small"
        Me.Label13.AutoSize = True
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 88
        '
        'TextBox9
        '
        Me.TextBox9.Size = New System.Drawing.Size(150, 20)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.TabIndex = 89
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.RowCount = 10
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.AutoScroll = True
        Me.TableLayoutPanel7.Visible = False
        Me.TableLayoutPanel7.Tag = "7"
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel7.SetColumnSpan(Me.Label14, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label15, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBox10, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label16, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBox11, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label17, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBox12, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label18, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBox13, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label19, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBox14, 1, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.Label20, 0, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBox15, 1, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.Label21, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBox16, 1, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.Label22, 0, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBox18, 1, 8)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.TabIndex = 90
        '
        'Label14
        '
        Me.Label14.Text = "Airport activity, by its parking places (used by the Database Creator)"
        Me.Label14.AutoSize = True
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 91
        '
        'Label15
        '
        Me.Label15.Text = "Very busy"
        Me.Label15.AutoSize = True
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 92
        '
        'TextBox10
        '
        Me.TextBox10.Size = New System.Drawing.Size(150, 20)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.TabIndex = 93
        '
        'Label16
        '
        Me.Label16.Text = "Busy from"
        Me.Label16.AutoSize = True
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 94
        '
        'TextBox11
        '
        Me.TextBox11.Size = New System.Drawing.Size(150, 20)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.TabIndex = 95
        '
        'Label17
        '
        Me.Label17.Text = "Busy"
        Me.Label17.AutoSize = True
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 96
        '
        'TextBox12
        '
        Me.TextBox12.Size = New System.Drawing.Size(150, 20)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.TabIndex = 97
        '
        'Label18
        '
        Me.Label18.Text = "Moderate from"
        Me.Label18.AutoSize = True
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 98
        '
        'TextBox13
        '
        Me.TextBox13.Size = New System.Drawing.Size(150, 20)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.TabIndex = 99
        '
        'Label19
        '
        Me.Label19.Text = "Moderate"
        Me.Label19.AutoSize = True
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 100
        '
        'TextBox14
        '
        Me.TextBox14.Size = New System.Drawing.Size(150, 20)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.TabIndex = 101
        '
        'Label20
        '
        Me.Label20.Text = "Light from"
        Me.Label20.AutoSize = True
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 102
        '
        'TextBox15
        '
        Me.TextBox15.Size = New System.Drawing.Size(150, 20)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.TabIndex = 103
        '
        'Label21
        '
        Me.Label21.Text = "Light"
        Me.Label21.AutoSize = True
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 104
        '
        'TextBox16
        '
        Me.TextBox16.Size = New System.Drawing.Size(150, 20)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.TabIndex = 105
        '
        'Label22
        '
        Me.Label22.Text = "All runways closed"
        Me.Label22.AutoSize = True
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 106
        '
        'TextBox18
        '
        Me.TextBox18.Size = New System.Drawing.Size(150, 20)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.TabIndex = 107
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.RowCount = 9
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.AutoScroll = True
        Me.TableLayoutPanel8.Visible = False
        Me.TableLayoutPanel8.Tag = "8"
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel8.SetColumnSpan(Me.Label23, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label24, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBox19, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label25, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBox20, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label26, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBox21, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label27, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBox22, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label28, 0, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBox23, 1, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.Label29, 0, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBox24, 1, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.Label30, 0, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBox25, 1, 7)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.TabIndex = 108
        '
        'Label23
        '
        Me.Label23.Text = "Airport type, by its parking places (used by the Database Creator)"
        Me.Label23.AutoSize = True
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 109
        '
        'Label24
        '
        Me.Label24.Text = "GA"
        Me.Label24.AutoSize = True
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 110
        '
        'TextBox19
        '
        Me.TextBox19.Size = New System.Drawing.Size(150, 20)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.TabIndex = 111
        '
        'Label25
        '
        Me.Label25.Text = "Commercial"
        Me.Label25.AutoSize = True
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 112
        '
        'TextBox20
        '
        Me.TextBox20.Size = New System.Drawing.Size(150, 20)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.TabIndex = 113
        '
        'Label26
        '
        Me.Label26.Text = "Cargo"
        Me.Label26.AutoSize = True
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 114
        '
        'TextBox21
        '
        Me.TextBox21.Size = New System.Drawing.Size(150, 20)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.TabIndex = 115
        '
        'Label27
        '
        Me.Label27.Text = "Military"
        Me.Label27.AutoSize = True
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 116
        '
        'TextBox22
        '
        Me.TextBox22.Size = New System.Drawing.Size(150, 20)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.TabIndex = 117
        '
        'Label28
        '
        Me.Label28.Text = "Mixed"
        Me.Label28.AutoSize = True
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 118
        '
        'TextBox23
        '
        Me.TextBox23.Size = New System.Drawing.Size(150, 20)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.TabIndex = 119
        '
        'Label29
        '
        Me.Label29.Text = "One type from (%)"
        Me.Label29.AutoSize = True
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 120
        '
        'TextBox24
        '
        Me.TextBox24.Size = New System.Drawing.Size(150, 20)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.TabIndex = 121
        '
        'Label30
        '
        Me.Label30.Text = "Mixed up to (%)"
        Me.Label30.AutoSize = True
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 122
        '
        'TextBox25
        '
        Me.TextBox25.Size = New System.Drawing.Size(150, 20)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.TabIndex = 123
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.AutoScroll = True
        Me.TableLayoutPanel9.Visible = False
        Me.TableLayoutPanel9.Tag = "9"
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Label36, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TextBox17, 1, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.TabIndex = 124
        '
        'Label36
        '
        Me.Label36.Text = "Closed airport"
        Me.Label36.AutoSize = True
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 125
        '
        'TextBox17
        '
        Me.TextBox17.Size = New System.Drawing.Size(150, 20)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.TabIndex = 126
        '
        'TableLayoutPanel24
        '
        Me.TableLayoutPanel24.ColumnCount = 2
        Me.TableLayoutPanel24.RowCount = 4
        Me.TableLayoutPanel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel24.AutoScroll = True
        Me.TableLayoutPanel24.Visible = False
        Me.TableLayoutPanel24.Tag = "13"
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel24.Controls.Add(Me.Label49, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.TextBox28, 1, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Label50, 0, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.TextBox27, 1, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.Label51, 0, 2)
        Me.TableLayoutPanel24.SetColumnSpan(Me.Label51, 2)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.TabIndex = 127
        '
        'Label49
        '
        Me.Label49.Text = "Civil"
        Me.Label49.AutoSize = True
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label49.Name = "Label49"
        Me.Label49.TabIndex = 128
        '
        'TextBox28
        '
        Me.TextBox28.Size = New System.Drawing.Size(150, 20)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.TabIndex = 129
        '
        'Label50
        '
        Me.Label50.Text = "Military"
        Me.Label50.AutoSize = True
        Me.Label50.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label50.Name = "Label50"
        Me.Label50.TabIndex = 130
        '
        'TextBox27
        '
        Me.TextBox27.Size = New System.Drawing.Size(150, 20)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.TabIndex = 131
        '
        'Label51
        '
        Me.Label51.Text = "The words that start each airport description (used by the Database Creator)"
        Me.Label51.AutoSize = True
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label51.Name = "Label51"
        Me.Label51.TabIndex = 132
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.AutoScroll = True
        Me.TableLayoutPanel10.Visible = False
        Me.TableLayoutPanel10.Tag = "14"
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel10.Controls.Add(Me.Label37, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label38, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.ListBox1, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Button8, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.ListBox2, 2, 1)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.TabIndex = 133
        '
        'Label37
        '
        Me.Label37.Text = "Hard"
        Me.Label37.AutoSize = True
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 134
        '
        'Label38
        '
        Me.Label38.Text = "Soft"
        Me.Label38.AutoSize = True
        Me.Label38.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 135
        '
        'ListBox1
        '
        Me.ListBox1.Size = New System.Drawing.Size(140, 200)
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.TabIndex = 136
        '
        'Button8
        '
        Me.Button8.Text = "<< >>"
        Me.Button8.Size = New System.Drawing.Size(50, 23)
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 137
        '
        'ListBox2
        '
        Me.ListBox2.Size = New System.Drawing.Size(140, 200)
        Me.ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.TabIndex = 138
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.AutoScroll = True
        Me.TableLayoutPanel11.Visible = False
        Me.TableLayoutPanel11.Tag = "18"
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel11.Controls.Add(Me.Label39, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.ListBox3, 0, 1)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.TabIndex = 139
        '
        'Label39
        '
        Me.Label39.Text = "Words in an airport name that mark a military airfield"
        Me.Label39.AutoSize = True
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 140
        '
        'ListBox3
        '
        Me.ListBox3.Size = New System.Drawing.Size(200, 200)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.TabIndex = 141
        '
        'formOptions
        '
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15})
        Me.OpenFileDialog1.Filter = "Text or web page (*.txt;*.htm;*.html)|*.txt;*.htm;*.html|All files (*.*)|*.*"
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 520)
        Me.Controls.Add(Me.TableLayoutPanel12)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "formOptions"
        Me.Text = "Options"
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel24.ResumeLayout(False)
        Me.TableLayoutPanel24.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel23.ResumeLayout(False)
        Me.TableLayoutPanel23.PerformLayout()
        Me.TableLayoutPanel22.ResumeLayout(False)
        Me.TableLayoutPanel22.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel25.ResumeLayout(False)
        Me.TableLayoutPanel25.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label39 As System.Windows.Forms.Label

    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents TableLayoutPanel22 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents TableLayoutPanel23 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel24 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel25 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TableLayoutPanel26 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
End Class

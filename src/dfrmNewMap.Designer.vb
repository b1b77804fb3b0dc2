<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dfrmNewMap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dfrmNewMap))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.txtColumns = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtRows = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblMessages = New System.Windows.Forms.Label
        Me.txtBaseHeight = New System.Windows.Forms.TextBox
        Me.txtLevelHeight = New System.Windows.Forms.TextBox
        Me.gbOrientation = New System.Windows.Forms.GroupBox
        Me.rb8 = New System.Windows.Forms.RadioButton
        Me.rb7 = New System.Windows.Forms.RadioButton
        Me.rb6 = New System.Windows.Forms.RadioButton
        Me.rb5 = New System.Windows.Forms.RadioButton
        Me.rb4 = New System.Windows.Forms.RadioButton
        Me.rb3 = New System.Windows.Forms.RadioButton
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.picHex = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.gbTerrain = New System.Windows.Forms.GroupBox
        Me.rbForest = New System.Windows.Forms.RadioButton
        Me.rbField = New System.Windows.Forms.RadioButton
        Me.rbClear = New System.Windows.Forms.RadioButton
        Me.rbBlocking = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbOrientation.SuspendLayout()
        CType(Me.picHex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTerrain.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(390, 314)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'txtColumns
        '
        Me.txtColumns.Location = New System.Drawing.Point(181, 64)
        Me.txtColumns.Name = "txtColumns"
        Me.txtColumns.Size = New System.Drawing.Size(69, 20)
        Me.txtColumns.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Number of Columns:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Number of Rows:"
        '
        'txtRows
        '
        Me.txtRows.Location = New System.Drawing.Point(181, 92)
        Me.txtRows.Name = "txtRows"
        Me.txtRows.Size = New System.Drawing.Size(69, 20)
        Me.txtRows.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Base Height, feet"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 163)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Level Height, feet"
        '
        'lblMessages
        '
        Me.lblMessages.AutoSize = True
        Me.lblMessages.ForeColor = System.Drawing.Color.Red
        Me.lblMessages.Location = New System.Drawing.Point(12, 201)
        Me.lblMessages.MaximumSize = New System.Drawing.Size(300, 0)
        Me.lblMessages.MinimumSize = New System.Drawing.Size(20, 0)
        Me.lblMessages.Name = "lblMessages"
        Me.lblMessages.Size = New System.Drawing.Size(20, 13)
        Me.lblMessages.TabIndex = 7
        '
        'txtBaseHeight
        '
        Me.txtBaseHeight.Location = New System.Drawing.Point(181, 123)
        Me.txtBaseHeight.Name = "txtBaseHeight"
        Me.txtBaseHeight.Size = New System.Drawing.Size(69, 20)
        Me.txtBaseHeight.TabIndex = 8
        '
        'txtLevelHeight
        '
        Me.txtLevelHeight.Location = New System.Drawing.Point(181, 156)
        Me.txtLevelHeight.Name = "txtLevelHeight"
        Me.txtLevelHeight.Size = New System.Drawing.Size(69, 20)
        Me.txtLevelHeight.TabIndex = 9
        '
        'gbOrientation
        '
        Me.gbOrientation.BackColor = System.Drawing.SystemColors.Control
        Me.gbOrientation.Controls.Add(Me.rb8)
        Me.gbOrientation.Controls.Add(Me.rb7)
        Me.gbOrientation.Controls.Add(Me.rb6)
        Me.gbOrientation.Controls.Add(Me.rb5)
        Me.gbOrientation.Controls.Add(Me.rb4)
        Me.gbOrientation.Controls.Add(Me.rb3)
        Me.gbOrientation.Controls.Add(Me.rb2)
        Me.gbOrientation.Controls.Add(Me.rb1)
        Me.gbOrientation.Controls.Add(Me.picHex)
        Me.gbOrientation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbOrientation.Location = New System.Drawing.Point(327, 64)
        Me.gbOrientation.Name = "gbOrientation"
        Me.gbOrientation.Size = New System.Drawing.Size(164, 141)
        Me.gbOrientation.TabIndex = 15
        Me.gbOrientation.TabStop = False
        Me.gbOrientation.Text = "Orientation (North)"
        '
        'rb8
        '
        Me.rb8.AutoSize = True
        Me.rb8.Location = New System.Drawing.Point(124, 41)
        Me.rb8.Name = "rb8"
        Me.rb8.Size = New System.Drawing.Size(14, 13)
        Me.rb8.TabIndex = 23
        Me.rb8.UseVisualStyleBackColor = True
        '
        'rb7
        '
        Me.rb7.AutoSize = True
        Me.rb7.Location = New System.Drawing.Point(137, 70)
        Me.rb7.Name = "rb7"
        Me.rb7.Size = New System.Drawing.Size(14, 13)
        Me.rb7.TabIndex = 22
        Me.rb7.UseVisualStyleBackColor = True
        '
        'rb6
        '
        Me.rb6.AutoSize = True
        Me.rb6.Location = New System.Drawing.Point(123, 100)
        Me.rb6.Name = "rb6"
        Me.rb6.Size = New System.Drawing.Size(14, 13)
        Me.rb6.TabIndex = 21
        Me.rb6.UseVisualStyleBackColor = True
        '
        'rb5
        '
        Me.rb5.AutoSize = True
        Me.rb5.Location = New System.Drawing.Point(76, 122)
        Me.rb5.Name = "rb5"
        Me.rb5.Size = New System.Drawing.Size(14, 13)
        Me.rb5.TabIndex = 20
        Me.rb5.UseVisualStyleBackColor = True
        '
        'rb4
        '
        Me.rb4.AutoSize = True
        Me.rb4.Location = New System.Drawing.Point(29, 100)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(14, 13)
        Me.rb4.TabIndex = 19
        Me.rb4.UseVisualStyleBackColor = True
        '
        'rb3
        '
        Me.rb3.AutoSize = True
        Me.rb3.Location = New System.Drawing.Point(17, 69)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(14, 13)
        Me.rb3.TabIndex = 18
        Me.rb3.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(29, 40)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(14, 13)
        Me.rb2.TabIndex = 17
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Checked = True
        Me.rb1.Location = New System.Drawing.Point(76, 19)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(14, 13)
        Me.rb1.TabIndex = 16
        Me.rb1.TabStop = True
        Me.rb1.UseVisualStyleBackColor = True
        '
        'picHex
        '
        Me.picHex.BackColor = System.Drawing.Color.Transparent
        Me.picHex.Image = CType(resources.GetObject("picHex.Image"), System.Drawing.Image)
        Me.picHex.Location = New System.Drawing.Point(33, 35)
        Me.picHex.Name = "picHex"
        Me.picHex.Size = New System.Drawing.Size(100, 84)
        Me.picHex.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picHex.TabIndex = 15
        Me.picHex.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(48, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(443, 26)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Enter the Base parameters for this new Map."
        '
        'gbTerrain
        '
        Me.gbTerrain.Controls.Add(Me.rbForest)
        Me.gbTerrain.Controls.Add(Me.rbField)
        Me.gbTerrain.Controls.Add(Me.rbClear)
        Me.gbTerrain.Controls.Add(Me.rbBlocking)
        Me.gbTerrain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbTerrain.Location = New System.Drawing.Point(327, 212)
        Me.gbTerrain.Name = "gbTerrain"
        Me.gbTerrain.Size = New System.Drawing.Size(164, 77)
        Me.gbTerrain.TabIndex = 17
        Me.gbTerrain.TabStop = False
        Me.gbTerrain.Text = "Select Default Terrain Type"
        '
        'rbForest
        '
        Me.rbForest.AutoSize = True
        Me.rbForest.Location = New System.Drawing.Point(106, 43)
        Me.rbForest.Name = "rbForest"
        Me.rbForest.Size = New System.Drawing.Size(54, 17)
        Me.rbForest.TabIndex = 3
        Me.rbForest.Text = "Forest"
        Me.rbForest.UseVisualStyleBackColor = True
        '
        'rbField
        '
        Me.rbField.AutoSize = True
        Me.rbField.Location = New System.Drawing.Point(106, 19)
        Me.rbField.Name = "rbField"
        Me.rbField.Size = New System.Drawing.Size(47, 17)
        Me.rbField.TabIndex = 2
        Me.rbField.Text = "Field"
        Me.rbField.UseVisualStyleBackColor = True
        '
        'rbClear
        '
        Me.rbClear.AutoSize = True
        Me.rbClear.Location = New System.Drawing.Point(23, 43)
        Me.rbClear.Name = "rbClear"
        Me.rbClear.Size = New System.Drawing.Size(49, 17)
        Me.rbClear.TabIndex = 1
        Me.rbClear.Text = "Clear"
        Me.rbClear.UseVisualStyleBackColor = True
        '
        'rbBlocking
        '
        Me.rbBlocking.AutoSize = True
        Me.rbBlocking.Checked = True
        Me.rbBlocking.Location = New System.Drawing.Point(23, 19)
        Me.rbBlocking.Name = "rbBlocking"
        Me.rbBlocking.Size = New System.Drawing.Size(66, 17)
        Me.rbBlocking.TabIndex = 0
        Me.rbBlocking.TabStop = True
        Me.rbBlocking.Text = "Blocking"
        Me.rbBlocking.UseVisualStyleBackColor = True
        '
        'dfrmNewMap
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(548, 355)
        Me.Controls.Add(Me.gbTerrain)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.gbOrientation)
        Me.Controls.Add(Me.txtLevelHeight)
        Me.Controls.Add(Me.txtBaseHeight)
        Me.Controls.Add(Me.lblMessages)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRows)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtColumns)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dfrmNewMap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create New Map"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbOrientation.ResumeLayout(False)
        Me.gbOrientation.PerformLayout()
        CType(Me.picHex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTerrain.ResumeLayout(False)
        Me.gbTerrain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents txtColumns As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRows As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblMessages As System.Windows.Forms.Label
    Friend WithEvents txtBaseHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtLevelHeight As System.Windows.Forms.TextBox
    Friend WithEvents gbOrientation As System.Windows.Forms.GroupBox
    Friend WithEvents picHex As System.Windows.Forms.PictureBox
    Friend WithEvents rb6 As System.Windows.Forms.RadioButton
    Friend WithEvents rb5 As System.Windows.Forms.RadioButton
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbTerrain As System.Windows.Forms.GroupBox
    Friend WithEvents rbForest As System.Windows.Forms.RadioButton
    Friend WithEvents rbField As System.Windows.Forms.RadioButton
    Friend WithEvents rbClear As System.Windows.Forms.RadioButton
    Friend WithEvents rbBlocking As System.Windows.Forms.RadioButton
    Friend WithEvents rb8 As System.Windows.Forms.RadioButton
    Friend WithEvents rb7 As System.Windows.Forms.RadioButton

End Class

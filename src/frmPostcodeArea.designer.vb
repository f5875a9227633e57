<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostcodeArea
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPostcodeArea))
        Me.txtKeywords = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cboLocation = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tabLocation = New System.Windows.Forms.TabControl
        Me.tpgRegion = New System.Windows.Forms.TabPage
        Me.chklstPostcodeArea = New System.Windows.Forms.CheckedListBox
        Me.cmdUnselectLocation = New System.Windows.Forms.Button
        Me.cmdUnselectAllRegion = New System.Windows.Forms.Button
        Me.cmdSelectLocation = New System.Windows.Forms.Button
        Me.tpgCounty = New System.Windows.Forms.TabPage
        Me.cboCountry = New System.Windows.Forms.ComboBox
        Me.cmdUnselectAllCounty = New System.Windows.Forms.Button
        Me.chklstCounty = New System.Windows.Forms.CheckedListBox
        Me.lblHelpMsg = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.tabLocation.SuspendLayout()
        Me.tpgRegion.SuspendLayout()
        Me.tpgCounty.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtKeywords
        '
        Me.txtKeywords.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKeywords.Location = New System.Drawing.Point(98, 15)
        Me.txtKeywords.MaxLength = 2560
        Me.txtKeywords.Multiline = True
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.Size = New System.Drawing.Size(777, 55)
        Me.txtKeywords.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(5, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 22)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "Keywords"
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(781, 549)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(109, 45)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAdd.Location = New System.Drawing.Point(676, 549)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(99, 45)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "Ok"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cboLocation
        '
        Me.cboLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLocation.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLocation.FormattingEnabled = True
        Me.cboLocation.Location = New System.Drawing.Point(12, 14)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(288, 25)
        Me.cboLocation.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tabLocation)
        Me.GroupBox1.Controls.Add(Me.txtKeywords)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(885, 538)
        Me.GroupBox1.TabIndex = 85
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(95, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(610, 18)
        Me.Label3.TabIndex = 94
        Me.Label3.Text = "Select postcode area checkbox when SearchIn isset to 'Selected Postcode Area(s)'"& _
            "."
        '
        'tabLocation
        '
        Me.tabLocation.Controls.Add(Me.tpgRegion)
        Me.tabLocation.Controls.Add(Me.tpgCounty)
        Me.tabLocation.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLocation.Location = New System.Drawing.Point(7, 102)
        Me.tabLocation.Name = "tabLocation"
        Me.tabLocation.SelectedIndex = 0
        Me.tabLocation.Size = New System.Drawing.Size(872, 426)
        Me.tabLocation.TabIndex = 93
        '
        'tpgRegion
        '
        Me.tpgRegion.Controls.Add(Me.chklstPostcodeArea)
        Me.tpgRegion.Controls.Add(Me.cmdUnselectLocation)
        Me.tpgRegion.Controls.Add(Me.cmdUnselectAllRegion)
        Me.tpgRegion.Controls.Add(Me.cboLocation)
        Me.tpgRegion.Controls.Add(Me.cmdSelectLocation)
        Me.tpgRegion.ForeColor = System.Drawing.Color.Black
        Me.tpgRegion.Location = New System.Drawing.Point(4, 31)
        Me.tpgRegion.Name = "tpgRegion"
        Me.tpgRegion.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgRegion.Size = New System.Drawing.Size(864, 391)
        Me.tpgRegion.TabIndex = 0
        Me.tpgRegion.Text = "Postcode Area"
        Me.tpgRegion.UseVisualStyleBackColor = True
        '
        'chklstPostcodeArea
        '
        Me.chklstPostcodeArea.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chklstPostcodeArea.CheckOnClick = True
        Me.chklstPostcodeArea.ColumnWidth = 220
        Me.chklstPostcodeArea.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklstPostcodeArea.FormattingEnabled = True
        Me.chklstPostcodeArea.HorizontalScrollbar = True
        Me.chklstPostcodeArea.Location = New System.Drawing.Point(12, 44)
        Me.chklstPostcodeArea.MultiColumn = True
        Me.chklstPostcodeArea.Name = "chklstPostcodeArea"
        Me.chklstPostcodeArea.ScrollAlwaysVisible = True
        Me.chklstPostcodeArea.Size = New System.Drawing.Size(846, 324)
        Me.chklstPostcodeArea.TabIndex = 86
        '
        'cmdUnselectLocation
        '
        Me.cmdUnselectLocation.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnselectLocation.Location = New System.Drawing.Point(371, 14)
        Me.cmdUnselectLocation.Name = "cmdUnselectLocation"
        Me.cmdUnselectLocation.Size = New System.Drawing.Size(69, 24)
        Me.cmdUnselectLocation.TabIndex = 92
        Me.cmdUnselectLocation.Text = "Unselect"
        Me.cmdUnselectLocation.UseVisualStyleBackColor = True
        '
        'cmdUnselectAllRegion
        '
        Me.cmdUnselectAllRegion.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnselectAllRegion.Location = New System.Drawing.Point(774, 13)
        Me.cmdUnselectAllRegion.Name = "cmdUnselectAllRegion"
        Me.cmdUnselectAllRegion.Size = New System.Drawing.Size(84, 24)
        Me.cmdUnselectAllRegion.TabIndex = 88
        Me.cmdUnselectAllRegion.Text = "Deselect All"
        Me.cmdUnselectAllRegion.UseVisualStyleBackColor = True
        '
        'cmdSelectLocation
        '
        Me.cmdSelectLocation.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectLocation.Location = New System.Drawing.Point(306, 14)
        Me.cmdSelectLocation.Name = "cmdSelectLocation"
        Me.cmdSelectLocation.Size = New System.Drawing.Size(60, 24)
        Me.cmdSelectLocation.TabIndex = 90
        Me.cmdSelectLocation.Text = "Select All"
        Me.cmdSelectLocation.UseVisualStyleBackColor = True
        '
        'tpgCounty
        '
        Me.tpgCounty.Controls.Add(Me.cboCountry)
        Me.tpgCounty.Controls.Add(Me.cmdUnselectAllCounty)
        Me.tpgCounty.Controls.Add(Me.chklstCounty)
        Me.tpgCounty.Location = New System.Drawing.Point(4, 31)
        Me.tpgCounty.Name = "tpgCounty"
        Me.tpgCounty.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgCounty.Size = New System.Drawing.Size(864, 391)
        Me.tpgCounty.TabIndex = 1
        Me.tpgCounty.Text = "County"
        Me.tpgCounty.UseVisualStyleBackColor = True
        '
        'cboCountry
        '
        Me.cboCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCountry.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCountry.FormattingEnabled = True
        Me.cboCountry.Location = New System.Drawing.Point(12, 14)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(288, 25)
        Me.cboCountry.TabIndex = 90
        '
        'cmdUnselectAllCounty
        '
        Me.cmdUnselectAllCounty.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnselectAllCounty.Location = New System.Drawing.Point(774, 14)
        Me.cmdUnselectAllCounty.Name = "cmdUnselectAllCounty"
        Me.cmdUnselectAllCounty.Size = New System.Drawing.Size(84, 24)
        Me.cmdUnselectAllCounty.TabIndex = 89
        Me.cmdUnselectAllCounty.Text = "Deselect All"
        Me.cmdUnselectAllCounty.UseVisualStyleBackColor = True
        '
        'chklstCounty
        '
        Me.chklstCounty.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chklstCounty.CheckOnClick = True
        Me.chklstCounty.ColumnWidth = 180
        Me.chklstCounty.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklstCounty.FormattingEnabled = True
        Me.chklstCounty.HorizontalScrollbar = True
        Me.chklstCounty.Location = New System.Drawing.Point(14, 44)
        Me.chklstCounty.MultiColumn = True
        Me.chklstCounty.Name = "chklstCounty"
        Me.chklstCounty.ScrollAlwaysVisible = True
        Me.chklstCounty.Size = New System.Drawing.Size(844, 324)
        Me.chklstCounty.TabIndex = 87
        '
        'lblHelpMsg
        '
        Me.lblHelpMsg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpMsg.ForeColor = System.Drawing.Color.Red
        Me.lblHelpMsg.Location = New System.Drawing.Point(9, 545)
        Me.lblHelpMsg.Name = "lblHelpMsg"
        Me.lblHelpMsg.Size = New System.Drawing.Size(643, 66)
        Me.lblHelpMsg.TabIndex = 94
        Me.lblHelpMsg.Text = "Select one or more Postcode Area(s) then " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "click Ok button to start searchin" & _
            "g"
        '
        'frmPostcodeArea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 606)
        Me.Controls.Add(Me.lblHelpMsg)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdAdd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPostcodeArea"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Criteria"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabLocation.ResumeLayout(False)
        Me.tpgRegion.ResumeLayout(False)
        Me.tpgCounty.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtKeywords As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdUnselectAllRegion As System.Windows.Forms.Button
    Friend WithEvents chklstPostcodeArea As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdSelectLocation As System.Windows.Forms.Button
    Friend WithEvents cmdUnselectLocation As System.Windows.Forms.Button
    Friend WithEvents tabLocation As System.Windows.Forms.TabControl
    Friend WithEvents tpgRegion As System.Windows.Forms.TabPage
    Friend WithEvents tpgCounty As System.Windows.Forms.TabPage
    Friend WithEvents chklstCounty As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdUnselectAllCounty As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblHelpMsg As System.Windows.Forms.Label
End Class

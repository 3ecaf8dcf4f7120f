Partial Class frmStudentsShow
    Inherits EvbeTo.SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStudentsShow))
        Me.chkSLTLock.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkSLTLock.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.chkSLTLock.ForeColor = System.Drawing.Color.White
        Me.chkSLTLock.Location = New System.Drawing.Point(17, 102)
        Me.chkSLTLock.Name = "chkSLTLock"
        Me.chkSLTLock.Size = New System.Drawing.Size(124, 43)
        Me.chkSLTLock.TabIndex = 9
        Me.chkSLTLock.Text = "Private"
        Me.chkSLTLock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSLTLock.UseVisualStyleBackColor = False
        Me.chkSLTLock.Visible = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(17, 408)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(78, 13)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "Record Type"
        '
        'cmbSR
        '
        Me.cmbSR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSR.FormattingEnabled = True
        Me.cmbSR.Items.AddRange(New Object() {"", "Meeting", "Phone Call", "Letter", "Email", "Observation", "Review", "Referral", "Other"})
        Me.cmbSR.Location = New System.Drawing.Point(15, 428)
        Me.cmbSR.Name = "cmbSR"
        Me.cmbSR.Size = New System.Drawing.Size(127, 21)
        Me.cmbSR.TabIndex = 5
        Me.cmbSR.Tag = "RecordType"
        '
        'butSRStaffAdd
        '
        Me.butSRStaffAdd.Location = New System.Drawing.Point(15, 323)
        Me.butSRStaffAdd.Name = "butSRStaffAdd"
        Me.butSRStaffAdd.Size = New System.Drawing.Size(126, 28)
        Me.butSRStaffAdd.TabIndex = 4
        Me.butSRStaffAdd.Text = "Change Staff"
        Me.butSRStaffAdd.UseVisualStyleBackColor = True
        '
        'lstFiles
        '
        Me.lstFiles.AllowDrop = True
        Me.lstFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstFiles.FormattingEnabled = True
        Me.lstFiles.IntegralHeight = False
        Me.lstFiles.Location = New System.Drawing.Point(148, 399)
        Me.lstFiles.Name = "lstFiles"
        Me.lstFiles.Size = New System.Drawing.Size(623, 208)
        Me.lstFiles.TabIndex = 8
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(14, 13)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(78, 13)
        Me.Label82.TabIndex = 2
        Me.Label82.Text = "Record Date"
        '
        'lstSR
        '
        Me.lstSR.FormattingEnabled = True
        Me.lstSR.Location = New System.Drawing.Point(15, 194)
        Me.lstSR.Name = "lstSR"
        Me.lstSR.Size = New System.Drawing.Size(126, 82)
        Me.lstSR.TabIndex = 6
        Me.lstSR.Tag = "OtherStaff"
        '
        'txtSR1
        '
        Me.txtSR1.Location = New System.Drawing.Point(148, 10)
        Me.txtSR1.Multiline = True
        Me.txtSR1.Name = "txtSR1"
        Me.txtSR1.ReadOnly = True
        Me.txtSR1.Size = New System.Drawing.Size(153, 23)
        Me.txtSR1.TabIndex = 0
        Me.txtSR1.Tag = "RecordDate"
        '
        'txtSR2
        '
        Me.txtSR2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSR2.Location = New System.Drawing.Point(368, 11)
        Me.txtSR2.Multiline = True
        Me.txtSR2.Name = "txtSR2"
        Me.txtSR2.ReadOnly = True
        Me.txtSR2.Size = New System.Drawing.Size(398, 23)
        Me.txtSR2.TabIndex = 0
        Me.txtSR2.Tag = "MainStaff"
        '
        'txtSR
        '
        Me.txtSR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSR.Location = New System.Drawing.Point(148, 70)
        Me.txtSR.Multiline = True
        Me.txtSR.Name = "txtSR"
        Me.txtSR.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSR.Size = New System.Drawing.Size(620, 323)
        Me.txtSR.TabIndex = 0
        Me.txtSR.Tag = "RecordDetails"
        '
        'dpSR
        '
        Me.dpSR.Location = New System.Drawing.Point(148, 40)
        Me.dpSR.Name = "dpSR"
        Me.dpSR.Size = New System.Drawing.Size(246, 21)
        Me.dpSR.TabIndex = 1
        Me.dpSR.Tag = "EventDate"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(14, 46)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(70, 13)
        Me.Label83.TabIndex = 2
        Me.Label83.Text = "Event Date"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(307, 14)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(45, 13)
        Me.Label84.TabIndex = 2
        Me.Label84.Text = "Author"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(16, 174)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(88, 13)
        Me.Label85.TabIndex = 2
        Me.Label85.Text = "Staff Involved"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(14, 73)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(90, 13)
        Me.Label86.TabIndex = 2
        Me.Label86.Text = "Record Details"
        '
        'tabExams
        '
        Me.tabExams.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabExams.ImageIndex = 6
        Me.tabExams.Location = New System.Drawing.Point(4, 74)
        Me.tabExams.Margin = New System.Windows.Forms.Padding(2)
        Me.tabExams.Name = "tabExams"
        Me.tabExams.Size = New System.Drawing.Size(1059, 619)
        Me.tabExams.TabIndex = 7
        Me.tabExams.ToolTipText = "Exam Entries"
        '
        'tabResults
        '
        Me.tabResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabResults.ImageIndex = 8
        Me.tabResults.Location = New System.Drawing.Point(4, 74)
        Me.tabResults.Margin = New System.Windows.Forms.Padding(2)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Size = New System.Drawing.Size(1032, 619)
        Me.tabResults.TabIndex = 8
        Me.tabResults.ToolTipText = "Results"
        '
        'tabPrintouts
        '
        Me.tabPrintouts.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabPrintouts.ImageIndex = 13
        Me.tabPrintouts.Location = New System.Drawing.Point(4, 74)
        Me.tabPrintouts.Name = "tabPrintouts"
        Me.tabPrintouts.Size = New System.Drawing.Size(1032, 619)
        Me.tabPrintouts.TabIndex = 12
        Me.tabPrintouts.ToolTipText = "Printouts"
        '
        'lblName
        '
        Me.lblName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(2, 1)
        Me.lblName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(1026, 28)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Subjects"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 155
        '
        'frmStudentsShow
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1377, 733)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmStudentsShow"
        Me.Text = "Student Details"
        Me.TransparencyKey = System.Drawing.Color.Transparent
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tabStudents.ResumeLayout(False)
        Me.tabAddress.ResumeLayout(False)
        Me.tabAddress.PerformLayout()
        CType(Me.imgStudent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSiblings.ResumeLayout(False)
        Me.gbSiblingsPossible.ResumeLayout(False)
        CType(Me.dgvSiblings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbForm.ResumeLayout(False)
        Me.gbForm.PerformLayout()
        Me.tabContacts.ResumeLayout(False)
        Me.tabContacts.PerformLayout()
        CType(Me.dgvContacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAdmin.ResumeLayout(False)
        Me.gbPassport.ResumeLayout(False)
        Me.gbPassport.PerformLayout()
        Me.gbNetwork.ResumeLayout(False)
        Me.gbNetwork.PerformLayout()
        Me.gbMisc.ResumeLayout(False)
        Me.gbMisc.PerformLayout()
        Me.gbSchool.ResumeLayout(False)
        Me.gbSchool.PerformLayout()
        Me.gbNames.ResumeLayout(False)
        Me.gbNames.PerformLayout()
        Me.gbEnrol.ResumeLayout(False)
        Me.gbEnrol.PerformLayout()
        Me.gbNumbers.ResumeLayout(False)
        Me.gbNumbers.PerformLayout()
        Me.tabMedical.ResumeLayout(False)
        Me.gbMedical.ResumeLayout(False)
        Me.gbMedical.PerformLayout()
        Me.tabTimetable.ResumeLayout(False)
        Me.tabTimetable.PerformLayout()
        CType(Me.dgvTT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFind.ResumeLayout(False)
        Me.tabFind.PerformLayout()
        CType(Me.pbStudent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSensitive.ResumeLayout(False)
        Me.gbFunding.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.gbTravel.ResumeLayout(False)
        Me.gbSocial.ResumeLayout(False)
        Me.gbSocial.PerformLayout()
        Me.gbFSM.ResumeLayout(False)
        CType(Me.dgvFSM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbReligion.ResumeLayout(False)
        Me.gbReligion.PerformLayout()
        Me.gbEthnicity.ResumeLayout(False)
        Me.gbEthnicity.PerformLayout()
        Me.tabSEN.ResumeLayout(False)
        Me.gbService.ResumeLayout(False)
        Me.gbService.PerformLayout()
        Me.gbGifted.ResumeLayout(False)
        Me.gbGifted.PerformLayout()
        Me.gbSEN.ResumeLayout(False)
        Me.gbSEN.PerformLayout()
        Me.tabAttendance.ResumeLayout(False)
        Me.tbAttend.ResumeLayout(False)
        Me.tbSummaryData.ResumeLayout(False)
        CType(Me.dgvAttendanceSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbGraph.ResumeLayout(False)
        CType(Me.chtAttendance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbRawData.ResumeLayout(False)
        CType(Me.dgvSubjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAttendance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabClasses.ResumeLayout(False)
        CType(Me.dgvClasses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabHP.ResumeLayout(False)
        Me.tabHP.PerformLayout()
        Me.gbHP.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tabHPGraph.ResumeLayout(False)
        CType(Me.chtHP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabHPDetails.ResumeLayout(False)
        CType(Me.dgvHPDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvHPs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udHP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDis.ResumeLayout(False)
        Me.tabDisGroups.ResumeLayout(False)
        Me.tabFF.ResumeLayout(False)
        CType(Me.dgvDisFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabHTR.ResumeLayout(False)
        CType(Me.dgvDisHTR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAttend.ResumeLayout(False)
        CType(Me.dgvDisAtt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLD.ResumeLayout(False)
        CType(Me.dgvDisLD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSENEvents.ResumeLayout(False)
        Me.scSEN.Panel1.ResumeLayout(False)
        Me.scSEN.Panel1.PerformLayout()
        Me.scSEN.Panel2.ResumeLayout(False)
        Me.scSEN.Panel2.PerformLayout()
        CType(Me.scSEN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSEN.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

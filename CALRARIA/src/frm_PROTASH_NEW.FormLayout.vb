Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PROTASH_NEW))
        Me.lblPROTID.Size = New System.Drawing.Size(58, 20)
        Me.lblPROTID.TabIndex = 177
        Me.lblPROTID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblARITHPROT
        '
        Me.lblARITHPROT.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblARITHPROT.Location = New System.Drawing.Point(20, 56)
        Me.lblARITHPROT.Name = "lblARITHPROT"
        Me.lblARITHPROT.Size = New System.Drawing.Size(88, 15)
        Me.lblARITHPROT.TabIndex = 178
        Me.lblARITHPROT.Text = "Αριθ. Πρότασης"
        '
        'cmdSAVESYMV
        '
        Me.cmdSAVESYMV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdSAVESYMV.Image = CType(resources.GetObject("cmdSAVESYMV.Image"), System.Drawing.Image)
        Me.cmdSAVESYMV.Location = New System.Drawing.Point(388, 4)
        Me.cmdSAVESYMV.Name = "cmdSAVESYMV"
        Me.cmdSAVESYMV.Size = New System.Drawing.Size(253, 23)
        Me.cmdSAVESYMV.TabIndex = 181
        Me.cmdSAVESYMV.Text = "Η Πρόταση έγινε Συμβόλαιο με Αριθμό:"
        Me.cmdSAVESYMV.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdSAVESYMV, "Κάντε 'κλίκ' για Αποθήκευση Αριθμού Συμβολαίου")
        Me.cmdSAVESYMV.UseVisualStyleBackColor = True
        Me.cmdSAVESYMV.VisualStyleBaseStyle = CType(3, C1.Win.C1Input.VisualStyle)
        '
        'TabMaster
        '
        Me.TabMaster.Controls.Add(Me.tab_CAR_ASF_PEL)
        Me.TabMaster.Controls.Add(Me.tab_CAR_ASF_PEL_OXHM)
        Me.TabMaster.Controls.Add(Me.tab_CAR_ASF_EKPTOS_EPIVAR)
        Me.TabMaster.Location = New System.Drawing.Point(-1, 24)
        Me.TabMaster.Name = "TabMaster"
        Me.TabMaster.Size = New System.Drawing.Size(753, 429)
        Me.TabMaster.TabIndex = 180
        Me.TabMaster.TabsSpacing = 5
        Me.TabMaster.TabStyle = CType(6, C1.Win.C1Command.TabStyleEnum)
        Me.TabMaster.VisualStyle = CType(3, C1.Win.C1Command.VisualStyle)
        Me.TabMaster.VisualStyleBase = CType(3, C1.Win.C1Command.VisualStyle)
        '
        'tab_CAR_ASF_PEL
        '
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.cmdSAVESYMV)
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.C1ToolBar3)
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.txtARITHSYMV)
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.frmSYNERGA)
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.frmPELATHS)
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.frmODHGOI)
        Me.tab_CAR_ASF_PEL.Location = New System.Drawing.Point(1, 25)
        Me.tab_CAR_ASF_PEL.Name = "tab_CAR_ASF_PEL"
        Me.tab_CAR_ASF_PEL.Size = New System.Drawing.Size(751, 403)
        Me.tab_CAR_ASF_PEL.TabIndex = 0
        Me.tab_CAR_ASF_PEL.Text = "Στοιχεία Πελάτη-Οδηγών [F9]"
        '
        'tab_CAR_ASF_PEL_OXHM
        '
        Me.tab_CAR_ASF_PEL_OXHM.CaptionText = "Βασικά Στοιχεία-Καλύψεις [F11]"
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.cmdAnalytika)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.cmdASFKEF)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.cmdArrangeKalypseis)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.frmDIARKEIA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.frmSTOIXEIAOXHM)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.frmKALYPSEIS)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lblOLIKA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lbl_CAR_ASF_OXHM_KATHARA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lblPLHTH_KALYPS)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lblKATHARA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lbl_CAR_ASF_OXHM_OLIKA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lbl_CAR_ASF_PLHTH_KALYPS)
        Me.tab_CAR_ASF_PEL_OXHM.Location = New System.Drawing.Point(1, 25)
        Me.tab_CAR_ASF_PEL_OXHM.Name = "tab_CAR_ASF_PEL_OXHM"
        Me.tab_CAR_ASF_PEL_OXHM.Size = New System.Drawing.Size(751, 403)
        Me.tab_CAR_ASF_PEL_OXHM.TabIndex = 1
        Me.tab_CAR_ASF_PEL_OXHM.Text = "Βασικά Στοιχεία-Καλύψεις [F11]"
        '
        'cmdAnalytika
        '
        Me.cmdAnalytika.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdAnalytika.Image = CType(resources.GetObject("cmdAnalytika.Image"), System.Drawing.Image)
        Me.cmdAnalytika.Location = New System.Drawing.Point(160, 380)
        Me.cmdAnalytika.Name = "cmdAnalytika"
        Me.cmdAnalytika.Size = New System.Drawing.Size(160, 22)
        Me.cmdAnalytika.TabIndex = 125
        Me.cmdAnalytika.Text = "Ανάλυση Ασφαλίστρων"
        Me.cmdAnalytika.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAnalytika.UseVisualStyleBackColor = True
        Me.cmdAnalytika.VisualStyleBaseStyle = CType(3, C1.Win.C1Input.VisualStyle)
        '
        'cmdASFKEF
        '
        Me.cmdASFKEF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdASFKEF.Image = CType(resources.GetObject("cmdASFKEF.Image"), System.Drawing.Image)
        Me.cmdASFKEF.Location = New System.Drawing.Point(160, 355)
        Me.cmdASFKEF.Name = "cmdASFKEF"
        Me.cmdASFKEF.Size = New System.Drawing.Size(160, 22)
        Me.cmdASFKEF.TabIndex = 124
        Me.cmdASFKEF.Text = "Αλλαγή Κεφ.Κάλυψης"
        Me.cmdASFKEF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdASFKEF.UseVisualStyleBackColor = True
        Me.cmdASFKEF.VisualStyleBaseStyle = CType(3, C1.Win.C1Input.VisualStyle)
        '
        'cmdArrangeKalypseis
        '
        Me.cmdArrangeKalypseis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdArrangeKalypseis.Image = CType(resources.GetObject("cmdArrangeKalypseis.Image"), System.Drawing.Image)
        Me.cmdArrangeKalypseis.Location = New System.Drawing.Point(160, 330)
        Me.cmdArrangeKalypseis.Name = "cmdArrangeKalypseis"
        Me.cmdArrangeKalypseis.Size = New System.Drawing.Size(160, 22)
        Me.cmdArrangeKalypseis.TabIndex = 123
        Me.cmdArrangeKalypseis.Text = "Τιμολόγηση!"
        Me.cmdArrangeKalypseis.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdArrangeKalypseis.UseVisualStyleBackColor = True
        Me.cmdArrangeKalypseis.VisualStyleBaseStyle = CType(3, C1.Win.C1Input.VisualStyle)
        '
        'tab_CAR_ASF_EKPTOS_EPIVAR
        '
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Controls.Add(Me.frm_EPIVAR)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Controls.Add(Me.frm_EKPTOS)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Location = New System.Drawing.Point(1, 25)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Name = "tab_CAR_ASF_EKPTOS_EPIVAR"
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Size = New System.Drawing.Size(751, 403)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.TabIndex = 2
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Text = "Εκπτώσεις-Επιβαρύνσεις [F12]"
        '
        'frm_PROTASH_NEW
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.C1CommandHolder.SetC1ContextMenu(Me, Me.C1ContextMenu)
        Me.ClientSize = New System.Drawing.Size(753, 475)
        Me.Controls.Add(Me.lblPROTID)
        Me.Controls.Add(Me.lblARITHPROT)
        Me.Controls.Add(Me.lblPROSFID)
        Me.Controls.Add(Me.lblARITHPROSF)
        Me.Controls.Add(Me.TabMaster)
        Me.Controls.Add(Me.lblHmeromhnia)
        Me.Controls.Add(Me.txt_TODAYS_DATE)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.frm_ANAL)
        Me.Controls.Add(Me.chk_AUT_CALC)
        Me.Controls.Add(Me.IRPStandardToolBar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_PROTASH_NEW"
        Me.Text = "ΑΣΦΑΛΙΣΤΙΚΗ ΠΡΟΤΑΣΗ ΟΧΗΜΑΤΟΣ"
        Me.frmSYNERGA.ResumeLayout(False)
        Me.frmODHGOI.ResumeLayout(False)
        CType(Me.TabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.frmPELATHS.ResumeLayout(False)
        Me.frmPELATHS.PerformLayout()
        Me.frmKALYPSEIS.ResumeLayout(False)
        Me.frmSTOIXEIAOXHM.ResumeLayout(False)
        Me.frmDIARKEIA.ResumeLayout(False)
        Me.frm_EPIVAR.ResumeLayout(False)
        Me.frm_EKPTOS.ResumeLayout(False)
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frm_ANAL.ResumeLayout(False)
        CType(Me.TabMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMaster.ResumeLayout(False)
        Me.tab_CAR_ASF_PEL.ResumeLayout(False)
        Me.tab_CAR_ASF_PEL_OXHM.ResumeLayout(False)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmZestaw
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblZestaw = New System.Windows.Forms.Label()
        Me.lblPlanety = New System.Windows.Forms.Label()
        Me.lblPlaneta = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.fraZestaw = New System.Windows.Forms.GroupBox()
        Me.optA = New System.Windows.Forms.RadioButton()
        Me.optB = New System.Windows.Forms.RadioButton()
        Me.optC = New System.Windows.Forms.RadioButton()
        Me.optD = New System.Windows.Forms.RadioButton()
        Me.optE = New System.Windows.Forms.RadioButton()
        Me.optMieszany = New System.Windows.Forms.RadioButton()
        Me.lstHoroskopy = New System.Windows.Forms.CheckedListBox()
        Me.lstPlanety = New System.Windows.Forms.CheckedListBox()
        Me.cboPlaneta = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblZestaw
        '
        Me.lblZestaw.AutoSize = True
        Me.lblZestaw.BackColor = System.Drawing.Color.Transparent
        Me.lblZestaw.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZestaw.ForeColor = System.Drawing.Color.White
        Me.lblZestaw.Location = New System.Drawing.Point(12, 10)
        Me.lblZestaw.Name = "lblZestaw"
        Me.lblZestaw.TabIndex = 0
        '
        'lblPlanety
        '
        Me.lblPlanety.AutoSize = True
        Me.lblPlanety.BackColor = System.Drawing.Color.Transparent
        Me.lblPlanety.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlanety.ForeColor = System.Drawing.Color.White
        Me.lblPlanety.Location = New System.Drawing.Point(12, 254)
        Me.lblPlanety.Name = "lblPlanety"
        Me.lblPlanety.TabIndex = 1
        '
        'lblPlaneta
        '
        Me.lblPlaneta.AutoSize = True
        Me.lblPlaneta.BackColor = System.Drawing.Color.Transparent
        Me.lblPlaneta.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPlaneta.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta.Location = New System.Drawing.Point(170, 254)
        Me.lblPlaneta.Name = "lblPlaneta"
        Me.lblPlaneta.TabIndex = 2
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(330, 480)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.TabIndex = 3
        '
        'fraZestaw
        '
        Me.fraZestaw.BackColor = System.Drawing.Color.Transparent
        Me.fraZestaw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraZestaw.ForeColor = System.Drawing.Color.White
        Me.fraZestaw.Location = New System.Drawing.Point(12, 40)
        Me.fraZestaw.Size = New System.Drawing.Size(300, 200)
        Me.fraZestaw.Text = "Zestaw"
        Me.fraZestaw.Name = "fraZestaw"
        Me.fraZestaw.TabIndex = 4
        '
        'optA
        '
        Me.optA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optA.ForeColor = System.Drawing.Color.White
        Me.optA.AutoSize = True
        Me.optA.Location = New System.Drawing.Point(12, 24)
        Me.optA.Text = "A  aspekty okresowe graficzne"
        Me.optA.Checked = True
        Me.optA.Name = "optA"
        Me.optA.TabIndex = 5
        '
        'optB
        '
        Me.optB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optB.ForeColor = System.Drawing.Color.White
        Me.optB.AutoSize = True
        Me.optB.Location = New System.Drawing.Point(12, 52)
        Me.optB.Text = "B  tabele aspektów okresowych"
        Me.optB.Name = "optB"
        Me.optB.TabIndex = 6
        '
        'optC
        '
        Me.optC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optC.ForeColor = System.Drawing.Color.White
        Me.optC.AutoSize = True
        Me.optC.Location = New System.Drawing.Point(12, 80)
        Me.optC.Text = "C  horoskopy pojedyncze"
        Me.optC.Name = "optC"
        Me.optC.TabIndex = 7
        '
        'optD
        '
        Me.optD.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optD.ForeColor = System.Drawing.Color.White
        Me.optD.AutoSize = True
        Me.optD.Location = New System.Drawing.Point(12, 108)
        Me.optD.Text = "D  horoskopy do radixu"
        Me.optD.Name = "optD"
        Me.optD.TabIndex = 8
        '
        'optE
        '
        Me.optE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optE.ForeColor = System.Drawing.Color.White
        Me.optE.AutoSize = True
        Me.optE.Location = New System.Drawing.Point(12, 136)
        Me.optE.Text = "E  horoskopy partnerskie"
        Me.optE.Name = "optE"
        Me.optE.TabIndex = 9
        '
        'optMieszany
        '
        Me.optMieszany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMieszany.ForeColor = System.Drawing.Color.White
        Me.optMieszany.AutoSize = True
        Me.optMieszany.Location = New System.Drawing.Point(12, 164)
        Me.optMieszany.Text = "zestaw mieszany A - E"
        Me.optMieszany.Name = "optMieszany"
        Me.optMieszany.TabIndex = 10
        '
        'lstHoroskopy
        '
        Me.lstHoroskopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstHoroskopy.BackColor = System.Drawing.SystemColors.Window
        Me.lstHoroskopy.CheckOnClick = True
        Me.lstHoroskopy.Location = New System.Drawing.Point(330, 40)
        Me.lstHoroskopy.Size = New System.Drawing.Size(420, 420)
        Me.lstHoroskopy.Name = "lstHoroskopy"
        Me.lstHoroskopy.TabIndex = 11
        '
        'lstPlanety
        '
        Me.lstPlanety.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstPlanety.BackColor = System.Drawing.SystemColors.Window
        Me.lstPlanety.CheckOnClick = True
        Me.lstPlanety.Location = New System.Drawing.Point(12, 276)
        Me.lstPlanety.Size = New System.Drawing.Size(140, 184)
        Me.lstPlanety.Name = "lstPlanety"
        Me.lstPlanety.TabIndex = 12
        '
        'cboPlaneta
        '
        Me.cboPlaneta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboPlaneta.BackColor = System.Drawing.SystemColors.Window
        Me.cboPlaneta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlaneta.Location = New System.Drawing.Point(170, 276)
        Me.cboPlaneta.Size = New System.Drawing.Size(142, 23)
        Me.cboPlaneta.Name = "cboPlaneta"
        Me.cboPlaneta.TabIndex = 13
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Location = New System.Drawing.Point(560, 480)
        Me.cmdOK.Size = New System.Drawing.Size(90, 30)
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 14
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnuluj.Location = New System.Drawing.Point(660, 480)
        Me.cmdAnuluj.Size = New System.Drawing.Size(90, 30)
        Me.cmdAnuluj.Text = "Anuluj"
        Me.cmdAnuluj.UseVisualStyleBackColor = True
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.TabIndex = 15
        '
        'frmZestaw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdAnuluj)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboPlaneta)
        Me.Controls.Add(Me.lstPlanety)
        Me.Controls.Add(Me.lstHoroskopy)
        Me.Controls.Add(Me.fraZestaw)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblPlaneta)
        Me.Controls.Add(Me.lblPlanety)
        Me.Controls.Add(Me.lblZestaw)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmZestaw"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.fraZestaw.Controls.Add(Me.optA)
        Me.fraZestaw.Controls.Add(Me.optB)
        Me.fraZestaw.Controls.Add(Me.optC)
        Me.fraZestaw.Controls.Add(Me.optD)
        Me.fraZestaw.Controls.Add(Me.optE)
        Me.fraZestaw.Controls.Add(Me.optMieszany)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblZestaw As System.Windows.Forms.Label
    Friend WithEvents lblPlanety As System.Windows.Forms.Label
    Friend WithEvents lblPlaneta As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents fraZestaw As System.Windows.Forms.GroupBox
    Friend WithEvents optA As System.Windows.Forms.RadioButton
    Friend WithEvents optB As System.Windows.Forms.RadioButton
    Friend WithEvents optC As System.Windows.Forms.RadioButton
    Friend WithEvents optD As System.Windows.Forms.RadioButton
    Friend WithEvents optE As System.Windows.Forms.RadioButton
    Friend WithEvents optMieszany As System.Windows.Forms.RadioButton
    Friend WithEvents lstHoroskopy As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstPlanety As System.Windows.Forms.CheckedListBox
    Friend WithEvents cboPlaneta As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTransfer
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
        Me.LblODFile = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtKSFile = New System.Windows.Forms.TextBox()
        Me.BtnKSFile = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmbCons = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblODFile
        '
        Me.LblODFile.AutoSize = True
        Me.LblODFile.Location = New System.Drawing.Point(12, 9)
        Me.LblODFile.Name = "LblODFile"
        Me.LblODFile.Size = New System.Drawing.Size(91, 13)
        Me.LblODFile.TabIndex = 0
        Me.LblODFile.Text = "Optical Data File: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "KS FIles DIrectory:"
        '
        'TxtKSFile
        '
        Me.TxtKSFile.Location = New System.Drawing.Point(113, 42)
        Me.TxtKSFile.Name = "TxtKSFile"
        Me.TxtKSFile.ReadOnly = True
        Me.TxtKSFile.Size = New System.Drawing.Size(240, 20)
        Me.TxtKSFile.TabIndex = 2
        '
        'BtnKSFile
        '
        Me.BtnKSFile.Location = New System.Drawing.Point(359, 40)
        Me.BtnKSFile.Name = "BtnKSFile"
        Me.BtnKSFile.Size = New System.Drawing.Size(86, 23)
        Me.BtnKSFile.TabIndex = 3
        Me.BtnKSFile.Text = "Browse"
        Me.BtnKSFile.UseVisualStyleBackColor = True
        '
        'cmbCons
        '
        Me.cmbCons.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCons.Location = New System.Drawing.Point(113, 77)
        Me.cmbCons.Name = "cmbCons"
        Me.cmbCons.Size = New System.Drawing.Size(58, 21)
        Me.cmbCons.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Constituent:"
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(422, 77)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(87, 37)
        Me.btnStart.TabIndex = 6
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'FormTransfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 261)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbCons)
        Me.Controls.Add(Me.BtnKSFile)
        Me.Controls.Add(Me.TxtKSFile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblODFile)
        Me.Name = "FormTransfer"
        Me.Text = "FormTransfer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblODFile As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtKSFile As System.Windows.Forms.TextBox
    Friend WithEvents BtnKSFile As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmbCons As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
End Class

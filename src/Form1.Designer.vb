<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.txtDriveNo = New System.Windows.Forms.TextBox()
        Me.txtDriveName = New System.Windows.Forms.TextBox()
        Me.txtDriveChair = New System.Windows.Forms.TextBox()
        Me.txtYTDTotal = New System.Windows.Forms.TextBox()
        Me.txtLastYrTotal = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.grdShow = New System.Windows.Forms.DataGridView()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        CType(Me.grdShow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDriveNo
        '
        Me.txtDriveNo.Location = New System.Drawing.Point(176, 15)
        Me.txtDriveNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDriveNo.Name = "txtDriveNo"
        Me.txtDriveNo.Size = New System.Drawing.Size(203, 22)
        Me.txtDriveNo.TabIndex = 0
        '
        'txtDriveName
        '
        Me.txtDriveName.Location = New System.Drawing.Point(177, 47)
        Me.txtDriveName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDriveName.Name = "txtDriveName"
        Me.txtDriveName.Size = New System.Drawing.Size(201, 22)
        Me.txtDriveName.TabIndex = 1
        '
        'txtDriveChair
        '
        Me.txtDriveChair.Location = New System.Drawing.Point(176, 79)
        Me.txtDriveChair.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDriveChair.Name = "txtDriveChair"
        Me.txtDriveChair.Size = New System.Drawing.Size(203, 22)
        Me.txtDriveChair.TabIndex = 2
        '
        'txtYTDTotal
        '
        Me.txtYTDTotal.Location = New System.Drawing.Point(175, 109)
        Me.txtYTDTotal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtYTDTotal.Name = "txtYTDTotal"
        Me.txtYTDTotal.Size = New System.Drawing.Size(200, 22)
        Me.txtYTDTotal.TabIndex = 4
        '
        'txtLastYrTotal
        '
        Me.txtLastYrTotal.Location = New System.Drawing.Point(175, 149)
        Me.txtLastYrTotal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLastYrTotal.Name = "txtLastYrTotal"
        Me.txtLastYrTotal.Size = New System.Drawing.Size(201, 22)
        Me.txtLastYrTotal.TabIndex = 5
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(87, 256)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(60, 33)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'grdShow
        '
        Me.grdShow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdShow.Location = New System.Drawing.Point(16, 297)
        Me.grdShow.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grdShow.Name = "grdShow"
        Me.grdShow.Size = New System.Drawing.Size(1020, 297)
        Me.grdShow.TabIndex = 7
        '
        'btnShow
        '
        Me.btnShow.Location = New System.Drawing.Point(175, 256)
        Me.btnShow.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(73, 32)
        Me.btnShow.TabIndex = 8
        Me.btnShow.Text = "Show"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'btnChange
        '
        Me.btnChange.Location = New System.Drawing.Point(268, 256)
        Me.btnChange.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(180, 32)
        Me.btnChange.TabIndex = 9
        Me.btnChange.Text = "Change the Database"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(16, 217)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(63, 33)
        Me.btnNext.TabIndex = 11
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(87, 217)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(60, 32)
        Me.btnClear.TabIndex = 12
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(91, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Drive No."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(76, 50)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 17)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Drive Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(80, 87)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Drive Chair"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(54, 124)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Donations YTD"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(33, 156)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 17)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Donations Last Yr."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(175, 217)
        Me.btnFind.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(73, 32)
        Me.btnFind.TabIndex = 19
        Me.btnFind.Text = "Find"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(268, 217)
        Me.btnRemove.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 32)
        Me.btnRemove.TabIndex = 20
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(375, 217)
        Me.btnUpdate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(73, 32)
        Me.btnUpdate.TabIndex = 21
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1052, 619)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.btnShow)
        Me.Controls.Add(Me.grdShow)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtLastYrTotal)
        Me.Controls.Add(Me.txtYTDTotal)
        Me.Controls.Add(Me.txtDriveChair)
        Me.Controls.Add(Me.txtDriveName)
        Me.Controls.Add(Me.txtDriveNo)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.grdShow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtDriveNo As System.Windows.Forms.TextBox
    Friend WithEvents txtDriveName As System.Windows.Forms.TextBox
    Friend WithEvents txtDriveChair As System.Windows.Forms.TextBox
    Friend WithEvents txtYTDTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtLastYrTotal As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents grdShow As System.Windows.Forms.DataGridView
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button

End Class

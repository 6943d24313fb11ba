Namespace Properties.Display
Partial Class DataSource
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpDataSource = New System.Windows.Forms.GroupBox
        Me.pnlA717 = New System.Windows.Forms.Panel
        Me.cboA717Word = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboA717DataItem = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlA429 = New System.Windows.Forms.Panel
        Me.cboA429Label = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboA429DataItem = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboA429SDI = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboChannel = New System.Windows.Forms.ComboBox
        Me.pnlM1553 = New System.Windows.Forms.Panel
        Me.optM1553Rx = New System.Windows.Forms.RadioButton
        Me.cboM1553RT = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboM1553Message = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboM1553Word = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboM1553DataItem = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.optM1553Tx = New System.Windows.Forms.RadioButton
        Me.optM1553ModeCode = New System.Windows.Forms.RadioButton
        Me.cboDataSources = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.grpDataSource.SuspendLayout()
        Me.pnlA717.SuspendLayout()
        Me.pnlA429.SuspendLayout()
        Me.pnlM1553.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDataSource
        '
        Me.grpDataSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpDataSource.Controls.Add(Me.pnlA717)
        Me.grpDataSource.Controls.Add(Me.pnlA429)
        Me.grpDataSource.Controls.Add(Me.Label1)
        Me.grpDataSource.Controls.Add(Me.cboChannel)
        Me.grpDataSource.Controls.Add(Me.pnlM1553)
        Me.grpDataSource.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDataSource.Location = New System.Drawing.Point(0, 72)
        Me.grpDataSource.Name = "grpDataSource"
        Me.grpDataSource.Size = New System.Drawing.Size(304, 200)
        Me.grpDataSource.TabIndex = 1
        Me.grpDataSource.TabStop = False
        Me.grpDataSource.Text = "Data Source Selection"
        '
        'pnlA717
        '
        Me.pnlA717.Controls.Add(Me.cboA717Word)
        Me.pnlA717.Controls.Add(Me.Label5)
        Me.pnlA717.Controls.Add(Me.cboA717DataItem)
        Me.pnlA717.Controls.Add(Me.Label6)
        Me.pnlA717.Location = New System.Drawing.Point(8, 48)
        Me.pnlA717.Name = "pnlA717"
        Me.pnlA717.Size = New System.Drawing.Size(288, 64)
        Me.pnlA717.TabIndex = 1
        Me.pnlA717.Visible = False
        '
        'cboA717Word
        '
        Me.cboA717Word.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboA717Word.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboA717Word.Location = New System.Drawing.Point(80, 8)
        Me.cboA717Word.MaxDropDownItems = 12
        Me.cboA717Word.Name = "cboA717Word"
        Me.cboA717Word.Size = New System.Drawing.Size(200, 21)
        Me.cboA717Word.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Word:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboA717DataItem
        '
        Me.cboA717DataItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboA717DataItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboA717DataItem.Location = New System.Drawing.Point(80, 32)
        Me.cboA717DataItem.MaxDropDownItems = 12
        Me.cboA717DataItem.Name = "cboA717DataItem"
        Me.cboA717DataItem.Size = New System.Drawing.Size(200, 21)
        Me.cboA717DataItem.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Data Item:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlA429
        '
        Me.pnlA429.Controls.Add(Me.cboA429Label)
        Me.pnlA429.Controls.Add(Me.Label2)
        Me.pnlA429.Controls.Add(Me.cboA429DataItem)
        Me.pnlA429.Controls.Add(Me.Label3)
        Me.pnlA429.Controls.Add(Me.cboA429SDI)
        Me.pnlA429.Controls.Add(Me.Label4)
        Me.pnlA429.Location = New System.Drawing.Point(8, 48)
        Me.pnlA429.Name = "pnlA429"
        Me.pnlA429.Size = New System.Drawing.Size(288, 88)
        Me.pnlA429.TabIndex = 1
        Me.pnlA429.Visible = False
        '
        'cboA429Label
        '
        Me.cboA429Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboA429Label.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboA429Label.Location = New System.Drawing.Point(80, 8)
        Me.cboA429Label.MaxDropDownItems = 12
        Me.cboA429Label.Name = "cboA429Label"
        Me.cboA429Label.Size = New System.Drawing.Size(200, 21)
        Me.cboA429Label.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Label:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboA429DataItem
        '
        Me.cboA429DataItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboA429DataItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboA429DataItem.Location = New System.Drawing.Point(80, 32)
        Me.cboA429DataItem.MaxDropDownItems = 12
        Me.cboA429DataItem.Name = "cboA429DataItem"
        Me.cboA429DataItem.Size = New System.Drawing.Size(200, 21)
        Me.cboA429DataItem.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Data Item:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboA429SDI
        '
        Me.cboA429SDI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboA429SDI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboA429SDI.Location = New System.Drawing.Point(80, 56)
        Me.cboA429SDI.Name = "cboA429SDI"
        Me.cboA429SDI.Size = New System.Drawing.Size(112, 21)
        Me.cboA429SDI.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "SDI:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Channel:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboChannel
        '
        Me.cboChannel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChannel.Location = New System.Drawing.Point(88, 24)
        Me.cboChannel.Name = "cboChannel"
        Me.cboChannel.Size = New System.Drawing.Size(200, 21)
        Me.cboChannel.TabIndex = 0
        '
        'pnlM1553
        '
        Me.pnlM1553.Controls.Add(Me.optM1553Rx)
        Me.pnlM1553.Controls.Add(Me.cboM1553RT)
        Me.pnlM1553.Controls.Add(Me.Label7)
        Me.pnlM1553.Controls.Add(Me.cboM1553Message)
        Me.pnlM1553.Controls.Add(Me.Label8)
        Me.pnlM1553.Controls.Add(Me.cboM1553Word)
        Me.pnlM1553.Controls.Add(Me.Label9)
        Me.pnlM1553.Controls.Add(Me.cboM1553DataItem)
        Me.pnlM1553.Controls.Add(Me.Label10)
        Me.pnlM1553.Controls.Add(Me.optM1553Tx)
        Me.pnlM1553.Controls.Add(Me.optM1553ModeCode)
        Me.pnlM1553.Location = New System.Drawing.Point(8, 48)
        Me.pnlM1553.Name = "pnlM1553"
        Me.pnlM1553.Size = New System.Drawing.Size(288, 136)
        Me.pnlM1553.TabIndex = 1
        Me.pnlM1553.Visible = False
        '
        'optM1553Rx
        '
        Me.optM1553Rx.Checked = True
        Me.optM1553Rx.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optM1553Rx.Location = New System.Drawing.Point(80, 32)
        Me.optM1553Rx.Name = "optM1553Rx"
        Me.optM1553Rx.Size = New System.Drawing.Size(40, 24)
        Me.optM1553Rx.TabIndex = 1
        Me.optM1553Rx.TabStop = True
        Me.optM1553Rx.Text = "Rx"
        '
        'cboM1553RT
        '
        Me.cboM1553RT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboM1553RT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboM1553RT.Location = New System.Drawing.Point(80, 8)
        Me.cboM1553RT.MaxDropDownItems = 12
        Me.cboM1553RT.Name = "cboM1553RT"
        Me.cboM1553RT.Size = New System.Drawing.Size(200, 21)
        Me.cboM1553RT.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "RT:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboM1553Message
        '
        Me.cboM1553Message.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboM1553Message.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboM1553Message.Location = New System.Drawing.Point(80, 56)
        Me.cboM1553Message.Name = "cboM1553Message"
        Me.cboM1553Message.Size = New System.Drawing.Size(200, 21)
        Me.cboM1553Message.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Message:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboM1553Word
        '
        Me.cboM1553Word.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboM1553Word.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboM1553Word.Location = New System.Drawing.Point(80, 80)
        Me.cboM1553Word.Name = "cboM1553Word"
        Me.cboM1553Word.Size = New System.Drawing.Size(200, 21)
        Me.cboM1553Word.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Word:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboM1553DataItem
        '
        Me.cboM1553DataItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboM1553DataItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboM1553DataItem.Location = New System.Drawing.Point(80, 104)
        Me.cboM1553DataItem.MaxDropDownItems = 12
        Me.cboM1553DataItem.Name = "cboM1553DataItem"
        Me.cboM1553DataItem.Size = New System.Drawing.Size(200, 21)
        Me.cboM1553DataItem.TabIndex = 6
        Me.cboM1553DataItem.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Data Item:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label10.Visible = False
        '
        'optM1553Tx
        '
        Me.optM1553Tx.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optM1553Tx.Location = New System.Drawing.Point(136, 32)
        Me.optM1553Tx.Name = "optM1553Tx"
        Me.optM1553Tx.Size = New System.Drawing.Size(40, 24)
        Me.optM1553Tx.TabIndex = 2
        Me.optM1553Tx.Text = "Tx"
        '
        'optM1553ModeCode
        '
        Me.optM1553ModeCode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.optM1553ModeCode.Location = New System.Drawing.Point(192, 32)
        Me.optM1553ModeCode.Name = "optM1553ModeCode"
        Me.optM1553ModeCode.Size = New System.Drawing.Size(88, 24)
        Me.optM1553ModeCode.TabIndex = 3
        Me.optM1553ModeCode.Text = "Mode Code"
        '
        'cboDataSources
        '
        Me.cboDataSources.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataSources.Location = New System.Drawing.Point(88, 8)
        Me.cboDataSources.Name = "cboDataSources"
        Me.cboDataSources.Size = New System.Drawing.Size(200, 21)
        Me.cboDataSources.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(0, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Data Sources:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(227, 40)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 23)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = "Add"
        '
        'btnUpdate
        '
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUpdate.Location = New System.Drawing.Point(155, 40)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(64, 23)
        Me.btnUpdate.TabIndex = 3
        Me.btnUpdate.Text = "Update"
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(83, 40)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 23)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "Delete"
        '
        'DataSource
        '
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.cboDataSources)
        Me.Controls.Add(Me.grpDataSource)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnDelete)
        Me.Name = "DataSource"
        Me.Size = New System.Drawing.Size(304, 272)
        Me.grpDataSource.ResumeLayout(False)
        Me.pnlA717.ResumeLayout(False)
        Me.pnlA429.ResumeLayout(False)
        Me.pnlM1553.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboChannel As System.Windows.Forms.ComboBox
    Friend WithEvents grpDataSource As System.Windows.Forms.GroupBox
    Friend WithEvents pnlA429 As System.Windows.Forms.Panel
    Friend WithEvents cboM1553RT As System.Windows.Forms.ComboBox
    Friend WithEvents cboA429Label As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboA429DataItem As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents cboA429SDI As System.Windows.Forms.ComboBox
    Friend WithEvents pnlA717 As System.Windows.Forms.Panel
    Friend WithEvents cboA717Word As System.Windows.Forms.ComboBox
    Friend WithEvents cboA717DataItem As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlM1553 As System.Windows.Forms.Panel
    Friend WithEvents optM1553Rx As System.Windows.Forms.RadioButton
    Friend WithEvents optM1553Tx As System.Windows.Forms.RadioButton
    Friend WithEvents optM1553ModeCode As System.Windows.Forms.RadioButton
    Friend WithEvents cboM1553Message As System.Windows.Forms.ComboBox
    Friend WithEvents cboM1553Word As System.Windows.Forms.ComboBox
    Friend WithEvents cboM1553DataItem As System.Windows.Forms.ComboBox
    Friend WithEvents cboDataSources As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
End Class
End Namespace

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OLDebug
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lvw = New System.Windows.Forms.ListView()
        Me._lvw_ColumnHeader_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lvw_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 20
        Me.ListBox1.Location = New System.Drawing.Point(12, 23)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(1311, 244)
        Me.ListBox1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1226, 401)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 30)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "RDOStores"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1061, 396)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(148, 34)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "AddressLists"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lvw
        '
        Me.lvw.BackColor = System.Drawing.SystemColors.Window
        Me.lvw.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvw_ColumnHeader_1, Me._lvw_ColumnHeader_2})
        Me.lvw.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvw.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvw.FullRowSelect = True
        Me.lvw.Location = New System.Drawing.Point(12, 273)
        Me.lvw.Name = "lvw"
        Me.lvw.Size = New System.Drawing.Size(265, 249)
        Me.lvw.TabIndex = 3
        Me.lvw.UseCompatibleStateImageBehavior = False
        Me.lvw.View = System.Windows.Forms.View.Details
        '
        '_lvw_ColumnHeader_1
        '
        Me._lvw_ColumnHeader_1.Text = "Name"
        Me._lvw_ColumnHeader_1.Width = 161
        '
        '_lvw_ColumnHeader_2
        '
        Me._lvw_ColumnHeader_2.Text = "Mobile"
        Me._lvw_ColumnHeader_2.Width = 100
        '
        'OLDebug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1342, 551)
        Me.Controls.Add(Me.lvw)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBox1)
        Me.Name = "OLDebug"
        Me.Text = "Debug"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents lvw As System.Windows.Forms.ListView
    Public WithEvents _lvw_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvw_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
End Class

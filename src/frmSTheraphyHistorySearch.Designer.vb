<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSTheraphyHistorySearch
    Inherits DevComponents.DotNetBar.OfficeForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dtiSYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtiEYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtKeyword = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        CType(Me.dtiSYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtiEYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtiSYmd
        '
        Me.dtiSYmd.Location = New System.Drawing.Point(8, 8)
        Me.dtiSYmd.Name = "dtiSYmd"
        Me.dtiSYmd.Size = New System.Drawing.Size(110, 21)
        Me.dtiSYmd.TabIndex = 0
        '
        'LabelX1
        '
        Me.LabelX1.Location = New System.Drawing.Point(120, 8)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(14, 21)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "~"
        '
        'dtiEYmd
        '
        Me.dtiEYmd.Location = New System.Drawing.Point(136, 8)
        Me.dtiEYmd.Name = "dtiEYmd"
        Me.dtiEYmd.Size = New System.Drawing.Size(110, 21)
        Me.dtiEYmd.TabIndex = 2
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(8, 36)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(238, 21)
        Me.txtKeyword.TabIndex = 3
        '
        'btnSearch
        '
        Me.btnSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSearch.Location = New System.Drawing.Point(252, 8)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(60, 49)
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.Text = "검색"
        '
        'frmSTheraphyHistorySearch
        '
        Me.AcceptButton = Me.btnSearch
        Me.ClientSize = New System.Drawing.Size(320, 65)
        Me.Controls.Add(Me.dtiSYmd)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.dtiEYmd)
        Me.Controls.Add(Me.txtKeyword)
        Me.Controls.Add(Me.btnSearch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmSTheraphyHistorySearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "과거력 검색"
        Me.TopMost = True
        CType(Me.dtiSYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtiEYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dtiSYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dtiEYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtKeyword As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
End Class

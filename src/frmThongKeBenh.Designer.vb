<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThongKeBenh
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThongKeBenh))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdIn = New System.Windows.Forms.Button()
        Me.cmdDong = New System.Windows.Forms.Button()
        Me.cmdXem = New System.Windows.Forms.Button()
        Me.dNam = New DevExpress.XtraEditors.DateEdit()
        Me.dDenNgay = New DevExpress.XtraEditors.DateEdit()
        Me.dThang = New DevExpress.XtraEditors.DateEdit()
        Me.dTuNgay = New DevExpress.XtraEditors.DateEdit()
        Me.lblThang = New DevExpress.XtraEditors.LabelControl()
        Me.cobHinhThuc = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblTuNgay = New DevExpress.XtraEditors.LabelControl()
        Me.lblNam = New DevExpress.XtraEditors.LabelControl()
        Me.lblBC = New DevExpress.XtraEditors.LabelControl()
        Me.gv1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.dNam.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dNam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dDenNgay.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dDenNgay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dThang.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dThang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dTuNgay.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dTuNgay.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cobHinhThuc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdIn)
        Me.PanelControl1.Controls.Add(Me.cmdDong)
        Me.PanelControl1.Controls.Add(Me.cmdXem)
        Me.PanelControl1.Controls.Add(Me.dNam)
        Me.PanelControl1.Controls.Add(Me.dDenNgay)
        Me.PanelControl1.Controls.Add(Me.dThang)
        Me.PanelControl1.Controls.Add(Me.dTuNgay)
        Me.PanelControl1.Controls.Add(Me.lblThang)
        Me.PanelControl1.Controls.Add(Me.cobHinhThuc)
        Me.PanelControl1.Controls.Add(Me.lblTuNgay)
        Me.PanelControl1.Controls.Add(Me.lblNam)
        Me.PanelControl1.Controls.Add(Me.lblBC)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(703, 66)
        Me.PanelControl1.TabIndex = 0
        '
        'cmdIn
        '
        Me.cmdIn.AutoSize = True
        Me.cmdIn.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdIn.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdIn.Image = CType(resources.GetObject("cmdIn.Image"), System.Drawing.Image)
        Me.cmdIn.Location = New System.Drawing.Point(461, 31)
        Me.cmdIn.Name = "cmdIn"
        Me.cmdIn.Size = New System.Drawing.Size(44, 24)
        Me.cmdIn.TabIndex = 5
        Me.cmdIn.Text = "In"
        Me.cmdIn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdIn.UseVisualStyleBackColor = True
        '
        'cmdDong
        '
        Me.cmdDong.AutoSize = True
        Me.cmdDong.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdDong.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdDong.Image = CType(resources.GetObject("cmdDong.Image"), System.Drawing.Image)
        Me.cmdDong.Location = New System.Drawing.Point(505, 31)
        Me.cmdDong.Name = "cmdDong"
        Me.cmdDong.Size = New System.Drawing.Size(76, 24)
        Me.cmdDong.TabIndex = 4
        Me.cmdDong.Text = "Đóng lại"
        Me.cmdDong.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdDong.UseVisualStyleBackColor = True
        '
        'cmdXem
        '
        Me.cmdXem.AutoSize = True
        Me.cmdXem.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdXem.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmdXem.Image = CType(resources.GetObject("cmdXem.Image"), System.Drawing.Image)
        Me.cmdXem.Location = New System.Drawing.Point(404, 31)
        Me.cmdXem.Name = "cmdXem"
        Me.cmdXem.Size = New System.Drawing.Size(57, 24)
        Me.cmdXem.TabIndex = 4
        Me.cmdXem.Text = "Xem"
        Me.cmdXem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdXem.UseVisualStyleBackColor = True
        '
        'dNam
        '
        Me.dNam.EditValue = Nothing
        Me.dNam.Location = New System.Drawing.Point(301, 10)
        Me.dNam.Name = "dNam"
        Me.dNam.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.dNam.Properties.Appearance.Options.UseFont = True
        Me.dNam.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dNam.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dNam.Properties.Mask.EditMask = "yyyy"
        Me.dNam.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dNam.Size = New System.Drawing.Size(100, 20)
        Me.dNam.TabIndex = 3
        '
        'dDenNgay
        '
        Me.dDenNgay.EditValue = Nothing
        Me.dDenNgay.Location = New System.Drawing.Point(298, 33)
        Me.dDenNgay.Name = "dDenNgay"
        Me.dDenNgay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.dDenNgay.Properties.Appearance.Options.UseFont = True
        Me.dDenNgay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dDenNgay.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dDenNgay.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dDenNgay.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dDenNgay.Size = New System.Drawing.Size(100, 20)
        Me.dDenNgay.TabIndex = 3
        '
        'dThang
        '
        Me.dThang.EditValue = Nothing
        Me.dThang.Location = New System.Drawing.Point(58, 33)
        Me.dThang.Name = "dThang"
        Me.dThang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.dThang.Properties.Appearance.Options.UseFont = True
        Me.dThang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dThang.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dThang.Properties.Mask.EditMask = "MM/yyyy"
        Me.dThang.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dThang.Size = New System.Drawing.Size(80, 20)
        Me.dThang.TabIndex = 3
        '
        'dTuNgay
        '
        Me.dTuNgay.EditValue = Nothing
        Me.dTuNgay.Location = New System.Drawing.Point(192, 33)
        Me.dTuNgay.Name = "dTuNgay"
        Me.dTuNgay.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.dTuNgay.Properties.Appearance.Options.UseFont = True
        Me.dTuNgay.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dTuNgay.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dTuNgay.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dTuNgay.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dTuNgay.Size = New System.Drawing.Size(100, 20)
        Me.dTuNgay.TabIndex = 3
        '
        'lblThang
        '
        Me.lblThang.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblThang.Location = New System.Drawing.Point(9, 36)
        Me.lblThang.Name = "lblThang"
        Me.lblThang.Size = New System.Drawing.Size(35, 14)
        Me.lblThang.TabIndex = 0
        Me.lblThang.Text = "Tháng"
        '
        'cobHinhThuc
        '
        Me.cobHinhThuc.Location = New System.Drawing.Point(58, 10)
        Me.cobHinhThuc.Name = "cobHinhThuc"
        Me.cobHinhThuc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cobHinhThuc.Properties.Appearance.Options.UseFont = True
        Me.cobHinhThuc.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cobHinhThuc.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cobHinhThuc.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cobHinhThuc.Properties.AppearanceFocused.Options.UseFont = True
        Me.cobHinhThuc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cobHinhThuc.Properties.Items.AddRange(New Object() {"Tháng", "Giai đoạn", "Cả năm"})
        Me.cobHinhThuc.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cobHinhThuc.Size = New System.Drawing.Size(155, 20)
        Me.cobHinhThuc.TabIndex = 2
        '
        'lblTuNgay
        '
        Me.lblTuNgay.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblTuNgay.Location = New System.Drawing.Point(142, 36)
        Me.lblTuNgay.Name = "lblTuNgay"
        Me.lblTuNgay.Size = New System.Drawing.Size(46, 14)
        Me.lblTuNgay.TabIndex = 0
        Me.lblTuNgay.Text = "Từ ngày"
        '
        'lblNam
        '
        Me.lblNam.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblNam.Location = New System.Drawing.Point(219, 13)
        Me.lblNam.Name = "lblNam"
        Me.lblNam.Size = New System.Drawing.Size(71, 14)
        Me.lblNam.TabIndex = 0
        Me.lblNam.Text = "Năm báo cáo"
        '
        'lblBC
        '
        Me.lblBC.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblBC.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.lblBC.Location = New System.Drawing.Point(9, 13)
        Me.lblBC.Name = "lblBC"
        Me.lblBC.Size = New System.Drawing.Size(45, 14)
        Me.lblBC.TabIndex = 0
        Me.lblBC.Text = "Loại BC"
        '
        'gv1
        '
        Me.gv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gv1.Location = New System.Drawing.Point(0, 66)
        Me.gv1.MainView = Me.GridView1
        Me.gv1.Name = "gv1"
        Me.gv1.Size = New System.Drawing.Size(703, 385)
        Me.gv1.TabIndex = 1
        Me.gv1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.EvenRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.EvenRow.Options.UseFont = True
        Me.GridView1.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Red
        Me.GridView1.Appearance.FooterPanel.Options.UseFont = True
        Me.GridView1.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridView1.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.GroupPanel.Options.UseFont = True
        Me.GridView1.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.GroupRow.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView1.Appearance.HorzLine.BackColor = System.Drawing.Color.Black
        Me.GridView1.Appearance.HorzLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridView1.Appearance.HorzLine.Options.UseFont = True
        Me.GridView1.Appearance.OddRow.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.OddRow.Options.UseFont = True
        Me.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridView1.Appearance.Row.Options.UseFont = True
        Me.GridView1.Appearance.VertLine.BackColor = System.Drawing.Color.Black
        Me.GridView1.Appearance.VertLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.VertLine.Options.UseBackColor = True
        Me.GridView1.Appearance.VertLine.Options.UseFont = True
        Me.GridView1.GridControl = Me.gv1
        Me.GridView1.GroupPanelText = "Danh sách thống kê"
        Me.GridView1.IndicatorWidth = 30
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.PaintStyleName = "MixedXP"
        '
        'frmThongKeBenh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(703, 451)
        Me.Controls.Add(Me.gv1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "frmThongKeBenh"
        Me.Text = "Thống kê bệnh"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.dNam.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dNam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dDenNgay.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dDenNgay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dThang.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dThang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dTuNgay.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dTuNgay.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cobHinhThuc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents gv1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdDong As System.Windows.Forms.Button
    Friend WithEvents cmdXem As System.Windows.Forms.Button
    Friend WithEvents dDenNgay As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dTuNgay As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cobHinhThuc As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblBC As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dNam As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblNam As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dThang As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblThang As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTuNgay As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdIn As System.Windows.Forms.Button
End Class

Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents LabelNUDC As System.Windows.Forms.Label
    Friend WithEvents CheckBoxNumCol As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAbz As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBarLim As System.Windows.Forms.TrackBar
    Friend WithEvents LabelTBT As System.Windows.Forms.Label
    Friend WithEvents ButtonDefault As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents File As System.Windows.Forms.MenuItem
    Friend WithEvents Open As System.Windows.Forms.MenuItem
    Friend WithEvents Ext As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCod As System.Windows.Forms.ComboBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents About As System.Windows.Forms.MenuItem
    Friend WithEvents ComboBoxCodOut As System.Windows.Forms.ComboBox
    Friend WithEvents NUDColumn As System.Windows.Forms.NumericUpDown

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.File = New System.Windows.Forms.MenuItem
        Me.Open = New System.Windows.Forms.MenuItem
        Me.About = New System.Windows.Forms.MenuItem
        Me.Ext = New System.Windows.Forms.MenuItem
        Me.NUDColumn = New System.Windows.Forms.NumericUpDown
        Me.LabelNUDC = New System.Windows.Forms.Label
        Me.CheckBoxNumCol = New System.Windows.Forms.CheckBox
        Me.CheckBoxAbz = New System.Windows.Forms.CheckBox
        Me.TrackBarLim = New System.Windows.Forms.TrackBar
        Me.LabelTBT = New System.Windows.Forms.Label
        Me.ButtonDefault = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBoxCod = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBoxCodOut = New System.Windows.Forms.ComboBox
        Me.MainMenu1.MenuItems.Add(Me.File)
        Me.File.MenuItems.Add(Me.Open)
        Me.File.MenuItems.Add(Me.About)
        Me.File.MenuItems.Add(Me.Ext)
        Me.File.Text = "Файл"
        Me.Open.Text = "Открыть"
        Me.About.Text = "О программе"
        Me.Ext.Text = "Выход"
        '
        'NUDColumn
        '
        Me.NUDColumn.Location = New System.Drawing.Point(96, 8)
        Me.NUDColumn.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUDColumn.Size = New System.Drawing.Size(56, 20)
        Me.NUDColumn.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'LabelNUDC
        '
        Me.LabelNUDC.Location = New System.Drawing.Point(8, 16)
        Me.LabelNUDC.Size = New System.Drawing.Size(224, 32)
        Me.LabelNUDC.Text = "Строка короче                 символов - строка столбца"
        '
        'CheckBoxNumCol
        '
        Me.CheckBoxNumCol.Checked = True
        Me.CheckBoxNumCol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxNumCol.Location = New System.Drawing.Point(8, 48)
        Me.CheckBoxNumCol.Size = New System.Drawing.Size(240, 16)
        Me.CheckBoxNumCol.Text = "Нумерованные строки считать"
        '
        'CheckBoxAbz
        '
        Me.CheckBoxAbz.Checked = True
        Me.CheckBoxAbz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAbz.Location = New System.Drawing.Point(8, 80)
        Me.CheckBoxAbz.Size = New System.Drawing.Size(136, 16)
        Me.CheckBoxAbz.Text = "Сохранять абзацы"
        '
        'TrackBarLim
        '
        Me.TrackBarLim.Location = New System.Drawing.Point(8, 112)
        Me.TrackBarLim.Maximum = 50
        Me.TrackBarLim.Size = New System.Drawing.Size(216, 45)
        '
        'LabelTBT
        '
        Me.LabelTBT.Location = New System.Drawing.Point(8, 96)
        Me.LabelTBT.Size = New System.Drawing.Size(216, 16)
        Me.LabelTBT.Text = "Детектирование конца файла"
        '
        'ButtonDefault
        '
        Me.ButtonDefault.Location = New System.Drawing.Point(8, 240)
        Me.ButtonDefault.Size = New System.Drawing.Size(224, 23)
        Me.ButtonDefault.Text = "Настройки по умолчанию"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Size = New System.Drawing.Size(208, 16)
        Me.Label1.Text = "строками столбцов"
        '
        'ComboBoxCod
        '
        Me.ComboBoxCod.Items.Add("ASCII")
        Me.ComboBoxCod.Items.Add("BigEndianUnicode")
        Me.ComboBoxCod.Items.Add("Default")
        Me.ComboBoxCod.Items.Add("Unicode")
        Me.ComboBoxCod.Items.Add("UTF7")
        Me.ComboBoxCod.Items.Add("UTF8")
        Me.ComboBoxCod.Items.Add("DOS")
        Me.ComboBoxCod.Items.Add("Win-1251")
        Me.ComboBoxCod.Items.Add("Win-1252")
        Me.ComboBoxCod.Location = New System.Drawing.Point(88, 176)
        Me.ComboBoxCod.Size = New System.Drawing.Size(144, 21)
        Me.ComboBoxCod.Text = "Default"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 160)
        Me.Label2.Size = New System.Drawing.Size(72, 72)
        Me.Label2.Text = "Кодировка Входного файла   Выходного файла"
        '
        'ComboBoxCodOut
        '
        Me.ComboBoxCodOut.Items.Add("Default")
        Me.ComboBoxCodOut.Items.Add("DOS")
        Me.ComboBoxCodOut.Items.Add("Win-1251")
        Me.ComboBoxCodOut.Items.Add("Win-1252")
        Me.ComboBoxCodOut.Location = New System.Drawing.Point(88, 208)
        Me.ComboBoxCodOut.Size = New System.Drawing.Size(144, 21)
        Me.ComboBoxCodOut.Text = "Default"
        '
        'Form1
        '
        Me.BackColor = System.Drawing.Color.PaleTurquoise
        Me.ClientSize = New System.Drawing.Size(242, 270)
        Me.Controls.Add(Me.ComboBoxCodOut)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBoxCod)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonDefault)
        Me.Controls.Add(Me.LabelTBT)
        Me.Controls.Add(Me.TrackBarLim)
        Me.Controls.Add(Me.CheckBoxAbz)
        Me.Controls.Add(Me.CheckBoxNumCol)
        Me.Controls.Add(Me.NUDColumn)
        Me.Controls.Add(Me.LabelNUDC)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Text = "NormaT for CE"

    End Sub

End Class

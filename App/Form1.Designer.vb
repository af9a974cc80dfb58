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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelComPort = New System.Windows.Forms.Label()
        Me.TextBoxComPort = New System.Windows.Forms.TextBox()
        Me.ButtonOpenPort = New System.Windows.Forms.Button()
        Me.LabelComPortBaudrate = New System.Windows.Forms.Label()
        Me.TextBoxComPortBaudrate = New System.Windows.Forms.TextBox()
        Me.ButtonClosePort = New System.Windows.Forms.Button()
        Me.LabelComPortReadTimeout = New System.Windows.Forms.Label()
        Me.TextBoxComPortReadTimeout = New System.Windows.Forms.TextBox()
        Me.CheckBoxDebugger = New System.Windows.Forms.CheckBox()
        Me.LabelComPortWriteTimeout = New System.Windows.Forms.Label()
        Me.TextBoxComPortWriteTimeout = New System.Windows.Forms.TextBox()
        Me.LabelComPortResponseSleep = New System.Windows.Forms.Label()
        Me.TextBoxComPortResponseSleep = New System.Windows.Forms.TextBox()
        Me.LabelDisplayFreeText = New System.Windows.Forms.Label()
        Me.TextBoxDisplayFreeText = New System.Windows.Forms.TextBox()
        Me.ButtonDisplayFreeText = New System.Windows.Forms.Button()
        Me.LabelDisplayTextUL = New System.Windows.Forms.Label()
        Me.TextBoxDisplayTextUL = New System.Windows.Forms.TextBox()
        Me.ButtonDisplayTextUL = New System.Windows.Forms.Button()
        Me.LabelDisplayTextLL = New System.Windows.Forms.Label()
        Me.TextBoxDisplayTextLL = New System.Windows.Forms.TextBox()
        Me.ButtonDisplayTextLL = New System.Windows.Forms.Button()
        Me.LabelDrawerImpulse = New System.Windows.Forms.Label()
        Me.TextBoxDrawerImpulse = New System.Windows.Forms.TextBox()
        Me.ButtonOpenDrawer = New System.Windows.Forms.Button()
        Me.LabelOperNumGetOperatorInfo = New System.Windows.Forms.Label()
        Me.TextBoxOperNumGetOperatorInfo = New System.Windows.Forms.TextBox()
        Me.ButtonGetOperatorInfo = New System.Windows.Forms.Button()
        Me.LabelXReportPass = New System.Windows.Forms.Label()
        Me.TextBoxXReportPass = New System.Windows.Forms.TextBox()
        Me.ButtonXReport = New System.Windows.Forms.Button()
        Me.ButtonZReport = New System.Windows.Forms.Button()
        Me.LabelZRangeBegin = New System.Windows.Forms.Label()
        Me.TextBoxZRangeBegin = New System.Windows.Forms.TextBox()
        Me.LabelZRangeEnd = New System.Windows.Forms.Label()
        Me.TextBoxZRangeEnd = New System.Windows.Forms.TextBox()
        Me.ButtonPrintRepByNum = New System.Windows.Forms.Button()
        Me.LabelNumberClearOperPass = New System.Windows.Forms.Label()
        Me.TextBoxNumberClearOperPass = New System.Windows.Forms.TextBox()
        Me.LabelPassword14Oper = New System.Windows.Forms.Label()
        Me.TextBoxPassword14Oper = New System.Windows.Forms.TextBox()
        Me.ButtonClearOperatorPassword = New System.Windows.Forms.Button()
        Me.LabelTaxA = New System.Windows.Forms.Label()
        Me.TextBoxTaxA = New System.Windows.Forms.TextBox()
        Me.LabelTaxB = New System.Windows.Forms.Label()
        Me.TextBoxTaxB = New System.Windows.Forms.TextBox()
        Me.LabelTaxC = New System.Windows.Forms.Label()
        Me.TextBoxTaxC = New System.Windows.Forms.TextBox()
        Me.LabelTaxD = New System.Windows.Forms.Label()
        Me.TextBoxTaxD = New System.Windows.Forms.TextBox()
        Me.ButtonSetMulDecCurRF = New System.Windows.Forms.Button()
        Me.LabelArticleNumber = New System.Windows.Forms.Label()
        Me.TextBoxArticleNumber = New System.Windows.Forms.TextBox()
        Me.LabelTaxSetArticle = New System.Windows.Forms.Label()
        Me.ComboBoxTaxSetArticle = New System.Windows.Forms.ComboBox()
        Me.LabelArticlePrice = New System.Windows.Forms.Label()
        Me.TextBoxArticlePrice = New System.Windows.Forms.TextBox()
        Me.LabelArticleName = New System.Windows.Forms.Label()
        Me.TextBoxArticleName = New System.Windows.Forms.TextBox()
        Me.ButtonSetArticle = New System.Windows.Forms.Button()
        Me.LabelInOutTypeOper = New System.Windows.Forms.Label()
        Me.ComboBoxInOutTypeOper = New System.Windows.Forms.ComboBox()
        Me.LabelInOutSum = New System.Windows.Forms.Label()
        Me.TextBoxInOutSum = New System.Windows.Forms.TextBox()
        Me.ButtonInOut = New System.Windows.Forms.Button()
        Me.TextBoxResult = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'LabelComPort
        '
        Me.LabelComPort.AutoSize = True
        Me.LabelComPort.Location = New System.Drawing.Point(12, 15)
        Me.LabelComPort.Name = "LabelComPort"
        Me.LabelComPort.TabIndex = 0
        Me.LabelComPort.Text = "Номер порта COM"
        '
        'TextBoxComPort
        '
        Me.TextBoxComPort.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "ComPort", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxComPort.Location = New System.Drawing.Point(180, 12)
        Me.TextBoxComPort.Name = "TextBoxComPort"
        Me.TextBoxComPort.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxComPort.TabIndex = 1
        Me.TextBoxComPort.Text = Global.My.MySettings.Default.ComPort
        '
        'ButtonOpenPort
        '
        Me.ButtonOpenPort.Location = New System.Drawing.Point(350, 11)
        Me.ButtonOpenPort.Name = "ButtonOpenPort"
        Me.ButtonOpenPort.Size = New System.Drawing.Size(200, 23)
        Me.ButtonOpenPort.TabIndex = 2
        Me.ButtonOpenPort.Text = "Открыть порт"
        '
        'LabelComPortBaudrate
        '
        Me.LabelComPortBaudrate.AutoSize = True
        Me.LabelComPortBaudrate.Location = New System.Drawing.Point(12, 42)
        Me.LabelComPortBaudrate.Name = "LabelComPortBaudrate"
        Me.LabelComPortBaudrate.TabIndex = 3
        Me.LabelComPortBaudrate.Text = "Скорость порта"
        '
        'TextBoxComPortBaudrate
        '
        Me.TextBoxComPortBaudrate.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "ComPortBaudrate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxComPortBaudrate.Location = New System.Drawing.Point(180, 39)
        Me.TextBoxComPortBaudrate.Name = "TextBoxComPortBaudrate"
        Me.TextBoxComPortBaudrate.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxComPortBaudrate.TabIndex = 4
        Me.TextBoxComPortBaudrate.Text = Global.My.MySettings.Default.ComPortBaudrate
        '
        'ButtonClosePort
        '
        Me.ButtonClosePort.Location = New System.Drawing.Point(350, 38)
        Me.ButtonClosePort.Name = "ButtonClosePort"
        Me.ButtonClosePort.Size = New System.Drawing.Size(200, 23)
        Me.ButtonClosePort.TabIndex = 5
        Me.ButtonClosePort.Text = "Закрыть порт"
        '
        'LabelComPortReadTimeout
        '
        Me.LabelComPortReadTimeout.AutoSize = True
        Me.LabelComPortReadTimeout.Location = New System.Drawing.Point(12, 69)
        Me.LabelComPortReadTimeout.Name = "LabelComPortReadTimeout"
        Me.LabelComPortReadTimeout.TabIndex = 6
        Me.LabelComPortReadTimeout.Text = "Тайм-аут чтения, мс"
        '
        'TextBoxComPortReadTimeout
        '
        Me.TextBoxComPortReadTimeout.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "ComPortReadTimeout", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxComPortReadTimeout.Location = New System.Drawing.Point(180, 66)
        Me.TextBoxComPortReadTimeout.Name = "TextBoxComPortReadTimeout"
        Me.TextBoxComPortReadTimeout.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxComPortReadTimeout.TabIndex = 7
        Me.TextBoxComPortReadTimeout.Text = Global.My.MySettings.Default.ComPortReadTimeout
        '
        'CheckBoxDebugger
        '
        Me.CheckBoxDebugger.AutoSize = True
        Me.CheckBoxDebugger.Checked = Global.My.MySettings.Default.CheckBoxDebugger
        Me.CheckBoxDebugger.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.My.MySettings.Default, "CheckBoxDebugger", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBoxDebugger.Location = New System.Drawing.Point(350, 68)
        Me.CheckBoxDebugger.Name = "CheckBoxDebugger"
        Me.CheckBoxDebugger.Size = New System.Drawing.Size(120, 17)
        Me.CheckBoxDebugger.TabIndex = 8
        Me.CheckBoxDebugger.Text = "Журнал отладки"
        '
        'LabelComPortWriteTimeout
        '
        Me.LabelComPortWriteTimeout.AutoSize = True
        Me.LabelComPortWriteTimeout.Location = New System.Drawing.Point(12, 96)
        Me.LabelComPortWriteTimeout.Name = "LabelComPortWriteTimeout"
        Me.LabelComPortWriteTimeout.TabIndex = 9
        Me.LabelComPortWriteTimeout.Text = "Тайм-аут записи, мс"
        '
        'TextBoxComPortWriteTimeout
        '
        Me.TextBoxComPortWriteTimeout.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "ComPortWriteTimeout", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxComPortWriteTimeout.Location = New System.Drawing.Point(180, 93)
        Me.TextBoxComPortWriteTimeout.Name = "TextBoxComPortWriteTimeout"
        Me.TextBoxComPortWriteTimeout.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxComPortWriteTimeout.TabIndex = 10
        Me.TextBoxComPortWriteTimeout.Text = Global.My.MySettings.Default.ComPortWriteTimeout
        '
        'LabelComPortResponseSleep
        '
        Me.LabelComPortResponseSleep.AutoSize = True
        Me.LabelComPortResponseSleep.Location = New System.Drawing.Point(12, 123)
        Me.LabelComPortResponseSleep.Name = "LabelComPortResponseSleep"
        Me.LabelComPortResponseSleep.TabIndex = 11
        Me.LabelComPortResponseSleep.Text = "Пауза ответа, мс"
        '
        'TextBoxComPortResponseSleep
        '
        Me.TextBoxComPortResponseSleep.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "ComPortResponseSleep", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxComPortResponseSleep.Location = New System.Drawing.Point(180, 120)
        Me.TextBoxComPortResponseSleep.Name = "TextBoxComPortResponseSleep"
        Me.TextBoxComPortResponseSleep.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxComPortResponseSleep.TabIndex = 12
        Me.TextBoxComPortResponseSleep.Text = Global.My.MySettings.Default.ComPortResponseSleep
        '
        'LabelDisplayFreeText
        '
        Me.LabelDisplayFreeText.AutoSize = True
        Me.LabelDisplayFreeText.Location = New System.Drawing.Point(12, 150)
        Me.LabelDisplayFreeText.Name = "LabelDisplayFreeText"
        Me.LabelDisplayFreeText.TabIndex = 13
        Me.LabelDisplayFreeText.Text = "Текст на дисплей"
        '
        'TextBoxDisplayFreeText
        '
        Me.TextBoxDisplayFreeText.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "DisplayFreeText", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxDisplayFreeText.Location = New System.Drawing.Point(180, 147)
        Me.TextBoxDisplayFreeText.Name = "TextBoxDisplayFreeText"
        Me.TextBoxDisplayFreeText.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxDisplayFreeText.TabIndex = 14
        Me.TextBoxDisplayFreeText.Text = Global.My.MySettings.Default.DisplayFreeText
        '
        'ButtonDisplayFreeText
        '
        Me.ButtonDisplayFreeText.Location = New System.Drawing.Point(350, 146)
        Me.ButtonDisplayFreeText.Name = "ButtonDisplayFreeText"
        Me.ButtonDisplayFreeText.Size = New System.Drawing.Size(200, 23)
        Me.ButtonDisplayFreeText.TabIndex = 15
        Me.ButtonDisplayFreeText.Text = "Показать текст"
        '
        'LabelDisplayTextUL
        '
        Me.LabelDisplayTextUL.AutoSize = True
        Me.LabelDisplayTextUL.Location = New System.Drawing.Point(12, 177)
        Me.LabelDisplayTextUL.Name = "LabelDisplayTextUL"
        Me.LabelDisplayTextUL.TabIndex = 16
        Me.LabelDisplayTextUL.Text = "Верхняя строка дисплея"
        '
        'TextBoxDisplayTextUL
        '
        Me.TextBoxDisplayTextUL.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "DisplayTextUL", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxDisplayTextUL.Location = New System.Drawing.Point(180, 174)
        Me.TextBoxDisplayTextUL.Name = "TextBoxDisplayTextUL"
        Me.TextBoxDisplayTextUL.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxDisplayTextUL.TabIndex = 17
        Me.TextBoxDisplayTextUL.Text = Global.My.MySettings.Default.DisplayTextUL
        '
        'ButtonDisplayTextUL
        '
        Me.ButtonDisplayTextUL.Location = New System.Drawing.Point(350, 173)
        Me.ButtonDisplayTextUL.Name = "ButtonDisplayTextUL"
        Me.ButtonDisplayTextUL.Size = New System.Drawing.Size(200, 23)
        Me.ButtonDisplayTextUL.TabIndex = 18
        Me.ButtonDisplayTextUL.Text = "Показать вверху"
        '
        'LabelDisplayTextLL
        '
        Me.LabelDisplayTextLL.AutoSize = True
        Me.LabelDisplayTextLL.Location = New System.Drawing.Point(12, 204)
        Me.LabelDisplayTextLL.Name = "LabelDisplayTextLL"
        Me.LabelDisplayTextLL.TabIndex = 19
        Me.LabelDisplayTextLL.Text = "Нижняя строка дисплея"
        '
        'TextBoxDisplayTextLL
        '
        Me.TextBoxDisplayTextLL.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "DisplayTextLL", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxDisplayTextLL.Location = New System.Drawing.Point(180, 201)
        Me.TextBoxDisplayTextLL.Name = "TextBoxDisplayTextLL"
        Me.TextBoxDisplayTextLL.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxDisplayTextLL.TabIndex = 20
        Me.TextBoxDisplayTextLL.Text = Global.My.MySettings.Default.DisplayTextLL
        '
        'ButtonDisplayTextLL
        '
        Me.ButtonDisplayTextLL.Location = New System.Drawing.Point(350, 200)
        Me.ButtonDisplayTextLL.Name = "ButtonDisplayTextLL"
        Me.ButtonDisplayTextLL.Size = New System.Drawing.Size(200, 23)
        Me.ButtonDisplayTextLL.TabIndex = 21
        Me.ButtonDisplayTextLL.Text = "Показать внизу"
        '
        'LabelDrawerImpulse
        '
        Me.LabelDrawerImpulse.AutoSize = True
        Me.LabelDrawerImpulse.Location = New System.Drawing.Point(12, 231)
        Me.LabelDrawerImpulse.Name = "LabelDrawerImpulse"
        Me.LabelDrawerImpulse.TabIndex = 22
        Me.LabelDrawerImpulse.Text = "Импульс ящика, мс"
        '
        'TextBoxDrawerImpulse
        '
        Me.TextBoxDrawerImpulse.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "DrawerImpulse", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxDrawerImpulse.Location = New System.Drawing.Point(180, 228)
        Me.TextBoxDrawerImpulse.Name = "TextBoxDrawerImpulse"
        Me.TextBoxDrawerImpulse.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxDrawerImpulse.TabIndex = 23
        Me.TextBoxDrawerImpulse.Text = Global.My.MySettings.Default.DrawerImpulse
        '
        'ButtonOpenDrawer
        '
        Me.ButtonOpenDrawer.Location = New System.Drawing.Point(350, 227)
        Me.ButtonOpenDrawer.Name = "ButtonOpenDrawer"
        Me.ButtonOpenDrawer.Size = New System.Drawing.Size(200, 23)
        Me.ButtonOpenDrawer.TabIndex = 24
        Me.ButtonOpenDrawer.Text = "Открыть ящик"
        '
        'LabelOperNumGetOperatorInfo
        '
        Me.LabelOperNumGetOperatorInfo.AutoSize = True
        Me.LabelOperNumGetOperatorInfo.Location = New System.Drawing.Point(12, 258)
        Me.LabelOperNumGetOperatorInfo.Name = "LabelOperNumGetOperatorInfo"
        Me.LabelOperNumGetOperatorInfo.TabIndex = 25
        Me.LabelOperNumGetOperatorInfo.Text = "Номер оператора"
        '
        'TextBoxOperNumGetOperatorInfo
        '
        Me.TextBoxOperNumGetOperatorInfo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "OperNumGetOperatorInfo", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxOperNumGetOperatorInfo.Location = New System.Drawing.Point(180, 255)
        Me.TextBoxOperNumGetOperatorInfo.Name = "TextBoxOperNumGetOperatorInfo"
        Me.TextBoxOperNumGetOperatorInfo.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxOperNumGetOperatorInfo.TabIndex = 26
        Me.TextBoxOperNumGetOperatorInfo.Text = Global.My.MySettings.Default.OperNumGetOperatorInfo
        '
        'ButtonGetOperatorInfo
        '
        Me.ButtonGetOperatorInfo.Location = New System.Drawing.Point(350, 254)
        Me.ButtonGetOperatorInfo.Name = "ButtonGetOperatorInfo"
        Me.ButtonGetOperatorInfo.Size = New System.Drawing.Size(200, 23)
        Me.ButtonGetOperatorInfo.TabIndex = 27
        Me.ButtonGetOperatorInfo.Text = "Информация об операторе"
        '
        'LabelXReportPass
        '
        Me.LabelXReportPass.AutoSize = True
        Me.LabelXReportPass.Location = New System.Drawing.Point(12, 285)
        Me.LabelXReportPass.Name = "LabelXReportPass"
        Me.LabelXReportPass.TabIndex = 28
        Me.LabelXReportPass.Text = "Пароль отчётов"
        '
        'TextBoxXReportPass
        '
        Me.TextBoxXReportPass.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "XReportPass", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxXReportPass.Location = New System.Drawing.Point(180, 282)
        Me.TextBoxXReportPass.Name = "TextBoxXReportPass"
        Me.TextBoxXReportPass.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxXReportPass.TabIndex = 29
        Me.TextBoxXReportPass.Text = Global.My.MySettings.Default.XReportPass
        '
        'ButtonXReport
        '
        Me.ButtonXReport.Location = New System.Drawing.Point(350, 281)
        Me.ButtonXReport.Name = "ButtonXReport"
        Me.ButtonXReport.Size = New System.Drawing.Size(97, 23)
        Me.ButtonXReport.TabIndex = 30
        Me.ButtonXReport.Text = "X-отчёт"
        '
        'ButtonZReport
        '
        Me.ButtonZReport.Location = New System.Drawing.Point(453, 281)
        Me.ButtonZReport.Name = "ButtonZReport"
        Me.ButtonZReport.Size = New System.Drawing.Size(97, 23)
        Me.ButtonZReport.TabIndex = 31
        Me.ButtonZReport.Text = "Z-отчёт"
        '
        'LabelZRangeBegin
        '
        Me.LabelZRangeBegin.AutoSize = True
        Me.LabelZRangeBegin.Location = New System.Drawing.Point(12, 312)
        Me.LabelZRangeBegin.Name = "LabelZRangeBegin"
        Me.LabelZRangeBegin.TabIndex = 32
        Me.LabelZRangeBegin.Text = "Z-отчёты с номера"
        '
        'TextBoxZRangeBegin
        '
        Me.TextBoxZRangeBegin.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "ZRangeBegin", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxZRangeBegin.Location = New System.Drawing.Point(180, 309)
        Me.TextBoxZRangeBegin.Name = "TextBoxZRangeBegin"
        Me.TextBoxZRangeBegin.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxZRangeBegin.TabIndex = 33
        Me.TextBoxZRangeBegin.Text = Global.My.MySettings.Default.ZRangeBegin
        '
        'LabelZRangeEnd
        '
        Me.LabelZRangeEnd.AutoSize = True
        Me.LabelZRangeEnd.Location = New System.Drawing.Point(12, 339)
        Me.LabelZRangeEnd.Name = "LabelZRangeEnd"
        Me.LabelZRangeEnd.TabIndex = 34
        Me.LabelZRangeEnd.Text = "по номер"
        '
        'TextBoxZRangeEnd
        '
        Me.TextBoxZRangeEnd.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "ZRangeEnd", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxZRangeEnd.Location = New System.Drawing.Point(180, 336)
        Me.TextBoxZRangeEnd.Name = "TextBoxZRangeEnd"
        Me.TextBoxZRangeEnd.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxZRangeEnd.TabIndex = 35
        Me.TextBoxZRangeEnd.Text = Global.My.MySettings.Default.ZRangeEnd
        '
        'ButtonPrintRepByNum
        '
        Me.ButtonPrintRepByNum.Location = New System.Drawing.Point(350, 335)
        Me.ButtonPrintRepByNum.Name = "ButtonPrintRepByNum"
        Me.ButtonPrintRepByNum.Size = New System.Drawing.Size(200, 23)
        Me.ButtonPrintRepByNum.TabIndex = 36
        Me.ButtonPrintRepByNum.Text = "Отчёт по номерам Z"
        '
        'LabelNumberClearOperPass
        '
        Me.LabelNumberClearOperPass.AutoSize = True
        Me.LabelNumberClearOperPass.Location = New System.Drawing.Point(12, 366)
        Me.LabelNumberClearOperPass.Name = "LabelNumberClearOperPass"
        Me.LabelNumberClearOperPass.TabIndex = 37
        Me.LabelNumberClearOperPass.Text = "Номер оператора"
        '
        'TextBoxNumberClearOperPass
        '
        Me.TextBoxNumberClearOperPass.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "NumberClearOperPass", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxNumberClearOperPass.Location = New System.Drawing.Point(180, 363)
        Me.TextBoxNumberClearOperPass.Name = "TextBoxNumberClearOperPass"
        Me.TextBoxNumberClearOperPass.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxNumberClearOperPass.TabIndex = 38
        Me.TextBoxNumberClearOperPass.Text = Global.My.MySettings.Default.NumberClearOperPass
        '
        'LabelPassword14Oper
        '
        Me.LabelPassword14Oper.AutoSize = True
        Me.LabelPassword14Oper.Location = New System.Drawing.Point(12, 393)
        Me.LabelPassword14Oper.Name = "LabelPassword14Oper"
        Me.LabelPassword14Oper.TabIndex = 39
        Me.LabelPassword14Oper.Text = "Пароль оператора"
        '
        'TextBoxPassword14Oper
        '
        Me.TextBoxPassword14Oper.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "Password14Oper", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxPassword14Oper.Location = New System.Drawing.Point(180, 390)
        Me.TextBoxPassword14Oper.Name = "TextBoxPassword14Oper"
        Me.TextBoxPassword14Oper.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxPassword14Oper.TabIndex = 40
        Me.TextBoxPassword14Oper.Text = Global.My.MySettings.Default.Password14Oper
        '
        'ButtonClearOperatorPassword
        '
        Me.ButtonClearOperatorPassword.Location = New System.Drawing.Point(350, 389)
        Me.ButtonClearOperatorPassword.Name = "ButtonClearOperatorPassword"
        Me.ButtonClearOperatorPassword.Size = New System.Drawing.Size(200, 23)
        Me.ButtonClearOperatorPassword.TabIndex = 41
        Me.ButtonClearOperatorPassword.Text = "Сбросить пароль оператора"
        '
        'LabelTaxA
        '
        Me.LabelTaxA.AutoSize = True
        Me.LabelTaxA.Location = New System.Drawing.Point(12, 420)
        Me.LabelTaxA.Name = "LabelTaxA"
        Me.LabelTaxA.TabIndex = 42
        Me.LabelTaxA.Text = "Ставка А, %"
        '
        'TextBoxTaxA
        '
        Me.TextBoxTaxA.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "TaxA", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxTaxA.Location = New System.Drawing.Point(180, 417)
        Me.TextBoxTaxA.Name = "TextBoxTaxA"
        Me.TextBoxTaxA.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxTaxA.TabIndex = 43
        Me.TextBoxTaxA.Text = Global.My.MySettings.Default.TaxA
        '
        'LabelTaxB
        '
        Me.LabelTaxB.AutoSize = True
        Me.LabelTaxB.Location = New System.Drawing.Point(12, 447)
        Me.LabelTaxB.Name = "LabelTaxB"
        Me.LabelTaxB.TabIndex = 44
        Me.LabelTaxB.Text = "Ставка Б, %"
        '
        'TextBoxTaxB
        '
        Me.TextBoxTaxB.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "TaxB", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxTaxB.Location = New System.Drawing.Point(180, 444)
        Me.TextBoxTaxB.Name = "TextBoxTaxB"
        Me.TextBoxTaxB.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxTaxB.TabIndex = 45
        Me.TextBoxTaxB.Text = Global.My.MySettings.Default.TaxB
        '
        'LabelTaxC
        '
        Me.LabelTaxC.AutoSize = True
        Me.LabelTaxC.Location = New System.Drawing.Point(12, 474)
        Me.LabelTaxC.Name = "LabelTaxC"
        Me.LabelTaxC.TabIndex = 46
        Me.LabelTaxC.Text = "Ставка В, %"
        '
        'TextBoxTaxC
        '
        Me.TextBoxTaxC.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "TaxC", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxTaxC.Location = New System.Drawing.Point(180, 471)
        Me.TextBoxTaxC.Name = "TextBoxTaxC"
        Me.TextBoxTaxC.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxTaxC.TabIndex = 47
        Me.TextBoxTaxC.Text = Global.My.MySettings.Default.TaxC
        '
        'LabelTaxD
        '
        Me.LabelTaxD.AutoSize = True
        Me.LabelTaxD.Location = New System.Drawing.Point(12, 501)
        Me.LabelTaxD.Name = "LabelTaxD"
        Me.LabelTaxD.TabIndex = 48
        Me.LabelTaxD.Text = "Ставка Г, %"
        '
        'TextBoxTaxD
        '
        Me.TextBoxTaxD.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "TaxD", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxTaxD.Location = New System.Drawing.Point(180, 498)
        Me.TextBoxTaxD.Name = "TextBoxTaxD"
        Me.TextBoxTaxD.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxTaxD.TabIndex = 49
        Me.TextBoxTaxD.Text = Global.My.MySettings.Default.TaxD
        '
        'ButtonSetMulDecCurRF
        '
        Me.ButtonSetMulDecCurRF.Location = New System.Drawing.Point(350, 497)
        Me.ButtonSetMulDecCurRF.Name = "ButtonSetMulDecCurRF"
        Me.ButtonSetMulDecCurRF.Size = New System.Drawing.Size(200, 23)
        Me.ButtonSetMulDecCurRF.TabIndex = 50
        Me.ButtonSetMulDecCurRF.Text = "Установить ставки"
        '
        'LabelArticleNumber
        '
        Me.LabelArticleNumber.AutoSize = True
        Me.LabelArticleNumber.Location = New System.Drawing.Point(12, 528)
        Me.LabelArticleNumber.Name = "LabelArticleNumber"
        Me.LabelArticleNumber.TabIndex = 51
        Me.LabelArticleNumber.Text = "Номер артикула"
        '
        'TextBoxArticleNumber
        '
        Me.TextBoxArticleNumber.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "ArticleNumber", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBoxArticleNumber.Location = New System.Drawing.Point(180, 525)
        Me.TextBoxArticleNumber.Name = "TextBoxArticleNumber"
        Me.TextBoxArticleNumber.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxArticleNumber.TabIndex = 52
        Me.TextBoxArticleNumber.Text = Global.My.MySettings.Default.ArticleNumber
        '
        'LabelTaxSetArticle
        '
        Me.LabelTaxSetArticle.AutoSize = True
        Me.LabelTaxSetArticle.Location = New System.Drawing.Point(12, 555)
        Me.LabelTaxSetArticle.Name = "LabelTaxSetArticle"
        Me.LabelTaxSetArticle.TabIndex = 53
        Me.LabelTaxSetArticle.Text = "Налоговая группа"
        '
        'ComboBoxTaxSetArticle
        '
        Me.ComboBoxTaxSetArticle.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "TaxSetArticle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ComboBoxTaxSetArticle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTaxSetArticle.FormattingEnabled = True
        Me.ComboBoxTaxSetArticle.Items.AddRange(New Object() {"Группа А", "Группа Б", "Группа В", "Группа Г", "Группа Д"})
        Me.ComboBoxTaxSetArticle.Location = New System.Drawing.Point(180, 552)
        Me.ComboBoxTaxSetArticle.Name = "ComboBoxTaxSetArticle"
        Me.ComboBoxTaxSetArticle.Size = New System.Drawing.Size(160, 20)
        Me.ComboBoxTaxSetArticle.TabIndex = 54
        Me.ComboBoxTaxSetArticle.Text = Global.My.MySettings.Default.TaxSetArticle
        '
        'LabelArticlePrice
        '
        Me.LabelArticlePrice.AutoSize = True
        Me.LabelArticlePrice.Location = New System.Drawing.Point(12, 582)
        Me.LabelArticlePrice.Name = "LabelArticlePrice"
        Me.LabelArticlePrice.TabIndex = 55
        Me.LabelArticlePrice.Text = "Цена"
        '
        'TextBoxArticlePrice
        '
        Me.TextBoxArticlePrice.Location = New System.Drawing.Point(180, 579)
        Me.TextBoxArticlePrice.Name = "TextBoxArticlePrice"
        Me.TextBoxArticlePrice.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxArticlePrice.TabIndex = 56
        '
        'LabelArticleName
        '
        Me.LabelArticleName.AutoSize = True
        Me.LabelArticleName.Location = New System.Drawing.Point(12, 609)
        Me.LabelArticleName.Name = "LabelArticleName"
        Me.LabelArticleName.TabIndex = 57
        Me.LabelArticleName.Text = "Название"
        '
        'TextBoxArticleName
        '
        Me.TextBoxArticleName.Location = New System.Drawing.Point(180, 606)
        Me.TextBoxArticleName.Name = "TextBoxArticleName"
        Me.TextBoxArticleName.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxArticleName.TabIndex = 58
        '
        'ButtonSetArticle
        '
        Me.ButtonSetArticle.Location = New System.Drawing.Point(350, 605)
        Me.ButtonSetArticle.Name = "ButtonSetArticle"
        Me.ButtonSetArticle.Size = New System.Drawing.Size(200, 23)
        Me.ButtonSetArticle.TabIndex = 59
        Me.ButtonSetArticle.Text = "Записать артикул"
        '
        'LabelInOutTypeOper
        '
        Me.LabelInOutTypeOper.AutoSize = True
        Me.LabelInOutTypeOper.Location = New System.Drawing.Point(12, 636)
        Me.LabelInOutTypeOper.Name = "LabelInOutTypeOper"
        Me.LabelInOutTypeOper.TabIndex = 60
        Me.LabelInOutTypeOper.Text = "Операция"
        '
        'ComboBoxInOutTypeOper
        '
        Me.ComboBoxInOutTypeOper.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.My.MySettings.Default, "InOutTypeOper", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ComboBoxInOutTypeOper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxInOutTypeOper.FormattingEnabled = True
        Me.ComboBoxInOutTypeOper.Items.AddRange(New Object() {"Внос", "Вынос"})
        Me.ComboBoxInOutTypeOper.Location = New System.Drawing.Point(180, 633)
        Me.ComboBoxInOutTypeOper.Name = "ComboBoxInOutTypeOper"
        Me.ComboBoxInOutTypeOper.Size = New System.Drawing.Size(160, 20)
        Me.ComboBoxInOutTypeOper.TabIndex = 61
        Me.ComboBoxInOutTypeOper.Text = Global.My.MySettings.Default.InOutTypeOper
        '
        'LabelInOutSum
        '
        Me.LabelInOutSum.AutoSize = True
        Me.LabelInOutSum.Location = New System.Drawing.Point(12, 663)
        Me.LabelInOutSum.Name = "LabelInOutSum"
        Me.LabelInOutSum.TabIndex = 62
        Me.LabelInOutSum.Text = "Сумма"
        '
        'TextBoxInOutSum
        '
        Me.TextBoxInOutSum.Location = New System.Drawing.Point(180, 660)
        Me.TextBoxInOutSum.Name = "TextBoxInOutSum"
        Me.TextBoxInOutSum.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxInOutSum.TabIndex = 63
        '
        'ButtonInOut
        '
        Me.ButtonInOut.Location = New System.Drawing.Point(350, 659)
        Me.ButtonInOut.Name = "ButtonInOut"
        Me.ButtonInOut.Size = New System.Drawing.Size(200, 23)
        Me.ButtonInOut.TabIndex = 64
        Me.ButtonInOut.Text = "Внос / вынос"
        '
        'TextBoxResult
        '
        Me.TextBoxResult.Location = New System.Drawing.Point(560, 12)
        Me.TextBoxResult.Multiline = True
        Me.TextBoxResult.Name = "TextBoxResult"
        Me.TextBoxResult.ReadOnly = True
        Me.TextBoxResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxResult.Size = New System.Drawing.Size(388, 669)
        Me.TextBoxResult.TabIndex = 65
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 693)
        Me.Controls.Add(Me.LabelComPort)
        Me.Controls.Add(Me.TextBoxComPort)
        Me.Controls.Add(Me.ButtonOpenPort)
        Me.Controls.Add(Me.LabelComPortBaudrate)
        Me.Controls.Add(Me.TextBoxComPortBaudrate)
        Me.Controls.Add(Me.ButtonClosePort)
        Me.Controls.Add(Me.LabelComPortReadTimeout)
        Me.Controls.Add(Me.TextBoxComPortReadTimeout)
        Me.Controls.Add(Me.CheckBoxDebugger)
        Me.Controls.Add(Me.LabelComPortWriteTimeout)
        Me.Controls.Add(Me.TextBoxComPortWriteTimeout)
        Me.Controls.Add(Me.LabelComPortResponseSleep)
        Me.Controls.Add(Me.TextBoxComPortResponseSleep)
        Me.Controls.Add(Me.LabelDisplayFreeText)
        Me.Controls.Add(Me.TextBoxDisplayFreeText)
        Me.Controls.Add(Me.ButtonDisplayFreeText)
        Me.Controls.Add(Me.LabelDisplayTextUL)
        Me.Controls.Add(Me.TextBoxDisplayTextUL)
        Me.Controls.Add(Me.ButtonDisplayTextUL)
        Me.Controls.Add(Me.LabelDisplayTextLL)
        Me.Controls.Add(Me.TextBoxDisplayTextLL)
        Me.Controls.Add(Me.ButtonDisplayTextLL)
        Me.Controls.Add(Me.LabelDrawerImpulse)
        Me.Controls.Add(Me.TextBoxDrawerImpulse)
        Me.Controls.Add(Me.ButtonOpenDrawer)
        Me.Controls.Add(Me.LabelOperNumGetOperatorInfo)
        Me.Controls.Add(Me.TextBoxOperNumGetOperatorInfo)
        Me.Controls.Add(Me.ButtonGetOperatorInfo)
        Me.Controls.Add(Me.LabelXReportPass)
        Me.Controls.Add(Me.TextBoxXReportPass)
        Me.Controls.Add(Me.ButtonXReport)
        Me.Controls.Add(Me.ButtonZReport)
        Me.Controls.Add(Me.LabelZRangeBegin)
        Me.Controls.Add(Me.TextBoxZRangeBegin)
        Me.Controls.Add(Me.LabelZRangeEnd)
        Me.Controls.Add(Me.TextBoxZRangeEnd)
        Me.Controls.Add(Me.ButtonPrintRepByNum)
        Me.Controls.Add(Me.LabelNumberClearOperPass)
        Me.Controls.Add(Me.TextBoxNumberClearOperPass)
        Me.Controls.Add(Me.LabelPassword14Oper)
        Me.Controls.Add(Me.TextBoxPassword14Oper)
        Me.Controls.Add(Me.ButtonClearOperatorPassword)
        Me.Controls.Add(Me.LabelTaxA)
        Me.Controls.Add(Me.TextBoxTaxA)
        Me.Controls.Add(Me.LabelTaxB)
        Me.Controls.Add(Me.TextBoxTaxB)
        Me.Controls.Add(Me.LabelTaxC)
        Me.Controls.Add(Me.TextBoxTaxC)
        Me.Controls.Add(Me.LabelTaxD)
        Me.Controls.Add(Me.TextBoxTaxD)
        Me.Controls.Add(Me.ButtonSetMulDecCurRF)
        Me.Controls.Add(Me.LabelArticleNumber)
        Me.Controls.Add(Me.TextBoxArticleNumber)
        Me.Controls.Add(Me.LabelTaxSetArticle)
        Me.Controls.Add(Me.ComboBoxTaxSetArticle)
        Me.Controls.Add(Me.LabelArticlePrice)
        Me.Controls.Add(Me.TextBoxArticlePrice)
        Me.Controls.Add(Me.LabelArticleName)
        Me.Controls.Add(Me.TextBoxArticleName)
        Me.Controls.Add(Me.ButtonSetArticle)
        Me.Controls.Add(Me.LabelInOutTypeOper)
        Me.Controls.Add(Me.ComboBoxInOutTypeOper)
        Me.Controls.Add(Me.LabelInOutSum)
        Me.Controls.Add(Me.TextBoxInOutSum)
        Me.Controls.Add(Me.ButtonInOut)
        Me.Controls.Add(Me.TextBoxResult)
        Me.Name = "Form1"
        Me.Text = "Фискальный принтер"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelComPort As System.Windows.Forms.Label
    Friend WithEvents TextBoxComPort As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOpenPort As System.Windows.Forms.Button
    Friend WithEvents LabelComPortBaudrate As System.Windows.Forms.Label
    Friend WithEvents TextBoxComPortBaudrate As System.Windows.Forms.TextBox
    Friend WithEvents ButtonClosePort As System.Windows.Forms.Button
    Friend WithEvents LabelComPortReadTimeout As System.Windows.Forms.Label
    Friend WithEvents TextBoxComPortReadTimeout As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxDebugger As System.Windows.Forms.CheckBox
    Friend WithEvents LabelComPortWriteTimeout As System.Windows.Forms.Label
    Friend WithEvents TextBoxComPortWriteTimeout As System.Windows.Forms.TextBox
    Friend WithEvents LabelComPortResponseSleep As System.Windows.Forms.Label
    Friend WithEvents TextBoxComPortResponseSleep As System.Windows.Forms.TextBox
    Friend WithEvents LabelDisplayFreeText As System.Windows.Forms.Label
    Friend WithEvents TextBoxDisplayFreeText As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDisplayFreeText As System.Windows.Forms.Button
    Friend WithEvents LabelDisplayTextUL As System.Windows.Forms.Label
    Friend WithEvents TextBoxDisplayTextUL As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDisplayTextUL As System.Windows.Forms.Button
    Friend WithEvents LabelDisplayTextLL As System.Windows.Forms.Label
    Friend WithEvents TextBoxDisplayTextLL As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDisplayTextLL As System.Windows.Forms.Button
    Friend WithEvents LabelDrawerImpulse As System.Windows.Forms.Label
    Friend WithEvents TextBoxDrawerImpulse As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOpenDrawer As System.Windows.Forms.Button
    Friend WithEvents LabelOperNumGetOperatorInfo As System.Windows.Forms.Label
    Friend WithEvents TextBoxOperNumGetOperatorInfo As System.Windows.Forms.TextBox
    Friend WithEvents ButtonGetOperatorInfo As System.Windows.Forms.Button
    Friend WithEvents LabelXReportPass As System.Windows.Forms.Label
    Friend WithEvents TextBoxXReportPass As System.Windows.Forms.TextBox
    Friend WithEvents ButtonXReport As System.Windows.Forms.Button
    Friend WithEvents ButtonZReport As System.Windows.Forms.Button
    Friend WithEvents LabelZRangeBegin As System.Windows.Forms.Label
    Friend WithEvents TextBoxZRangeBegin As System.Windows.Forms.TextBox
    Friend WithEvents LabelZRangeEnd As System.Windows.Forms.Label
    Friend WithEvents TextBoxZRangeEnd As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPrintRepByNum As System.Windows.Forms.Button
    Friend WithEvents LabelNumberClearOperPass As System.Windows.Forms.Label
    Friend WithEvents TextBoxNumberClearOperPass As System.Windows.Forms.TextBox
    Friend WithEvents LabelPassword14Oper As System.Windows.Forms.Label
    Friend WithEvents TextBoxPassword14Oper As System.Windows.Forms.TextBox
    Friend WithEvents ButtonClearOperatorPassword As System.Windows.Forms.Button
    Friend WithEvents LabelTaxA As System.Windows.Forms.Label
    Friend WithEvents TextBoxTaxA As System.Windows.Forms.TextBox
    Friend WithEvents LabelTaxB As System.Windows.Forms.Label
    Friend WithEvents TextBoxTaxB As System.Windows.Forms.TextBox
    Friend WithEvents LabelTaxC As System.Windows.Forms.Label
    Friend WithEvents TextBoxTaxC As System.Windows.Forms.TextBox
    Friend WithEvents LabelTaxD As System.Windows.Forms.Label
    Friend WithEvents TextBoxTaxD As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSetMulDecCurRF As System.Windows.Forms.Button
    Friend WithEvents LabelArticleNumber As System.Windows.Forms.Label
    Friend WithEvents TextBoxArticleNumber As System.Windows.Forms.TextBox
    Friend WithEvents LabelTaxSetArticle As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTaxSetArticle As System.Windows.Forms.ComboBox
    Friend WithEvents LabelArticlePrice As System.Windows.Forms.Label
    Friend WithEvents TextBoxArticlePrice As System.Windows.Forms.TextBox
    Friend WithEvents LabelArticleName As System.Windows.Forms.Label
    Friend WithEvents TextBoxArticleName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSetArticle As System.Windows.Forms.Button
    Friend WithEvents LabelInOutTypeOper As System.Windows.Forms.Label
    Friend WithEvents ComboBoxInOutTypeOper As System.Windows.Forms.ComboBox
    Friend WithEvents LabelInOutSum As System.Windows.Forms.Label
    Friend WithEvents TextBoxInOutSum As System.Windows.Forms.TextBox
    Friend WithEvents ButtonInOut As System.Windows.Forms.Button
    Friend WithEvents TextBoxResult As System.Windows.Forms.TextBox

End Class

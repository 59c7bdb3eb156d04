<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TimerChrono = New System.Windows.Forms.Timer(Me.components)
        Me.TextBoxGMC = New System.Windows.Forms.TextBox()
        Me.TextBoxCPM = New System.Windows.Forms.TextBox()
        Me.TextBoxInfo = New System.Windows.Forms.TextBox()
        Me.TextBoxPosCPM = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxSettings = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.TextBoxHeure = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBoxDebugRadmon = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TimerChrono
        '
        '
        'TextBoxGMC
        '
        Me.TextBoxGMC.Location = New System.Drawing.Point(8, 139)
        Me.TextBoxGMC.Multiline = True
        Me.TextBoxGMC.Name = "TextBoxGMC"
        Me.TextBoxGMC.Size = New System.Drawing.Size(296, 83)
        Me.TextBoxGMC.TabIndex = 0
        '
        'TextBoxCPM
        '
        Me.TextBoxCPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCPM.ForeColor = System.Drawing.Color.Black
        Me.TextBoxCPM.Location = New System.Drawing.Point(10, 57)
        Me.TextBoxCPM.Multiline = True
        Me.TextBoxCPM.Name = "TextBoxCPM"
        Me.TextBoxCPM.Size = New System.Drawing.Size(75, 40)
        Me.TextBoxCPM.TabIndex = 2
        '
        'TextBoxInfo
        '
        Me.TextBoxInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBoxInfo.Location = New System.Drawing.Point(21, 20)
        Me.TextBoxInfo.Name = "TextBoxInfo"
        Me.TextBoxInfo.Size = New System.Drawing.Size(203, 20)
        Me.TextBoxInfo.TabIndex = 3
        '
        'TextBoxPosCPM
        '
        Me.TextBoxPosCPM.Location = New System.Drawing.Point(110, 321)
        Me.TextBoxPosCPM.Name = "TextBoxPosCPM"
        Me.TextBoxPosCPM.Size = New System.Drawing.Size(46, 20)
        Me.TextBoxPosCPM.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "CPM"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(76, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Info/Interval counter"
        '
        'TextBoxSettings
        '
        Me.TextBoxSettings.Location = New System.Drawing.Point(8, 229)
        Me.TextBoxSettings.Multiline = True
        Me.TextBoxSettings.Name = "TextBoxSettings"
        Me.TextBoxSettings.Size = New System.Drawing.Size(294, 80)
        Me.TextBoxSettings.TabIndex = 6
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.Items.AddRange(New Object() {"<?xml version=""1.0"" encoding=""utf-8"" ?>", "<configuration>", "    <configSections>", "        <sectionGroup name=""applicationSettings"" type=""System.Configuration.Applic" & _
                    "ationSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77" & _
                    "a5c561934e089"" >", resources.GetString("ListBox1.Items"), "        </sectionGroup>", "        <sectionGroup name=""userSettings"" type=""System.Configuration.UserSetti" & _
                    "ngsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"" >", resources.GetString("ListBox1.Items1"), "        </sectionGroup>", "    </configSections>", "    <system.diagnostics>", "        <sources>", "            <!-- Cette section définit la configuration de l'enregistrement dans le f" & _
                    "ichier journal de My.Application.Log -->", "            <source name=""DefaultSource"" switchName=""DefaultSwitch"">", "                <listeners>", "                    <add name=""FileLog""/>", "                    <!-- Supprimez les marques de commentaire dans la section suivan" & _
                    "te pour écrire dans le journal des événements de l'application -->", "                    <!--<add name=""EventLog""/>-->", "                </listeners>", "            </source>", "        </sources>", "        <switches>", "            <add name=""DefaultSwitch"" value=""Information"" />", "        </switches>", "        <sharedListeners>", "            <add name=""FileLog""", "                 type=""Microsoft.VisualBasic.Logging.FileLogTraceListener, Microsoft" & _
                    ".VisualBasic, Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a," & _
                    " processorArchitecture=MSIL""", "                 initializeData=""FileLogWriter""/>", resources.GetString("ListBox1.Items2"), "            <!--<add name=""EventLog"" type=""System.Diagnostics.EventLogTraceListener"" " & _
                    "initializeData=""APPLICATION_NAME""/> -->", "        </sharedListeners>", "    </system.diagnostics>", "    <applicationSettings>", "        <GMC_To_radmon.My.MySettings>", "            <setting name=""radmonUser"" serializeAs=""String"">", "                <value>XXXXXXXXXXXXXX</value>", "            </setting>", "            <setting name=""radmonPass"" serializeAs=""String"">", "                <value>XXXXXXXXXXX</value>", "            </setting>", "            <setting name=""gmcID"" serializeAs=""String"">", "                <value>XXXXXXXXXX</value>", "            </setting>", "            <setting name=""gmcTimezone"" serializeAs=""String"">", "                <value>0</value>", "            </setting>", "            <setting name=""updateInterval"" serializeAs=""String"">", "                <value>150</value>", "            </setting>", "        </GMC_To_radmon.My.MySettings>", "    </applicationSettings>", "    <userSettings>", "        <GMC_To_radmon.My.MySettings>", "            <setting name=""PosX"" serializeAs=""String"">", "                <value>100</value>", "            </setting>", "            <setting name=""PosY"" serializeAs=""String"">", "                <value>100</value>", "            </setting>", "        </GMC_To_radmon.My.MySettings>", "    </userSettings>", "</configuration>"})
        Me.ListBox1.Location = New System.Drawing.Point(8, 347)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(296, 134)
        Me.ListBox1.TabIndex = 7
        '
        'TextBoxHeure
        '
        Me.TextBoxHeure.Location = New System.Drawing.Point(90, 62)
        Me.TextBoxHeure.Name = "TextBoxHeure"
        Me.TextBoxHeure.ReadOnly = True
        Me.TextBoxHeure.Size = New System.Drawing.Size(122, 20)
        Me.TextBoxHeure.TabIndex = 8
        Me.TextBoxHeure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(107, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Acquisition time"
        '
        'TextBoxDebugRadmon
        '
        Me.TextBoxDebugRadmon.Location = New System.Drawing.Point(6, 104)
        Me.TextBoxDebugRadmon.Name = "TextBoxDebugRadmon"
        Me.TextBoxDebugRadmon.ReadOnly = True
        Me.TextBoxDebugRadmon.Size = New System.Drawing.Size(235, 20)
        Me.TextBoxDebugRadmon.TabIndex = 10
        Me.TextBoxDebugRadmon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(89, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Response from radmon server"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(223, 62)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(16, 20)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "?"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(313, 493)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxDebugRadmon)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxHeure)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.TextBoxSettings)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxInfo)
        Me.Controls.Add(Me.TextBoxCPM)
        Me.Controls.Add(Me.TextBoxPosCPM)
        Me.Controls.Add(Me.TextBoxGMC)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(500, 300)
        Me.Name = "Form1"
        Me.Text = "GMC to Radmon"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TimerChrono As System.Windows.Forms.Timer
    Friend WithEvents TextBoxGMC As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCPM As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxInfo As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPosCPM As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSettings As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TextBoxHeure As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBoxDebugRadmon As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class

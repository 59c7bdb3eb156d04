''' <summary>
''' A desktop form that periodically reads a counts-per-minute value from the gmcmap.com plain
''' history page and submits it to radmon.org. On load it either sets up the compact window and
''' starts a one-second timer, or writes the ListBox1 items out as a new config file and ends the
''' program. RW does one full cycle: it downloads the GMC page, finds the first "CPM", parses the
''' number after it and, if that number is nonzero, submits it and shows the response, settings and
''' a time string. The tick handler counts T down from updateInterval and calls RW each time it
''' reaches zero.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Seconds left until the next RW call; set at load and reset in the tick handler.
    ''' </summary>
    Dim T As Integer
    Dim gmcID As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A relative path, so the config file is looked up in the current working directory.
        If System.IO.File.Exists("GMC To Radmon 1.2.exe.config") Then
            Me.Location = New Point(My.Settings.PosX, My.Settings.PosY)
            Me.Height = 158
            Me.Width = 254
            Me.MaximizeBox = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
            TextBoxCPM.ForeColor = Color.Red
            TextBoxCPM.Text = "0000"
            TextBoxCPM.TextAlign = HorizontalAlignment.Center
            TextBoxCPM.BackColor = Color.Black
            TextBoxInfo.TextAlign = HorizontalAlignment.Center
            ' The larger font is built from the old one, 12 points bigger; Using then disposes the
            ' old font.
            Using f As Font = TextBoxCPM.Font
                TextBoxCPM.Font = New Font(f.FontFamily, f.Size + 12, f.Style)
            End Using
            TextBoxGMC.ReadOnly = True
            TextBoxPosCPM.ReadOnly = True
            TextBoxInfo.ReadOnly = True
            T = My.Settings.updateInterval
            TimerChrono.Enabled = True
            ' With one tick per second, updateInterval is counted in seconds.
            TimerChrono.Interval = 1000
            TextBoxInfo.Text = "Waiting for connection GMC/radmon..."

            ' The first upload happens at once rather than after a full interval.
            RW()
        Else
            Dim path As String = "GMC To Radmon 1.2.exe.config"
            ' An empty ListBox1 gives a zero-length array and an empty config file.
            Dim arrayToSave(ListBox1.Items.Count - 1) As Object
            ListBox1.Items().CopyTo(arrayToSave, 0)
            IO.File.WriteAllLines(path, arrayToSave.Select(Function(item) item.ToString()))
            MsgBox("Fill in the .config file", MsgBoxStyle.Exclamation)
            End

        End If
        ToolTip1.SetToolTip(TextBoxInfo, "click debug")
    End Sub

    Private Sub RW()
        ' Lets the form repaint the waiting message before the blocking downloads.
        Application.DoEvents()

        ' Removing the old file means a skipped download (hidden form) leaves nothing to parse.
        If IO.File.Exists("Debug_gmc.txt") Then
            My.Computer.FileSystem.DeleteFile("Debug_gmc.txt")
        End If
        ' Any error below jumps to er, which shows its description in TextBoxDebugRadmon.
        On Error GoTo er
        If Me.Visible = True Then My.Computer.Network.DownloadFile("http://www.gmcmap.com/historyData-plain.asp?Param_ID=" & My.Settings.gmcID, "Debug_gmc.txt")

        On Error GoTo er
        If IO.File.Exists("Debug_gmc.txt") Then
            On Error GoTo er
            TextBoxGMC.Text = My.Computer.FileSystem.ReadAllText("Debug_gmc.txt")
            ' Line breaks are removed so the fixed offsets below count along one line.
            TextBoxGMC.Text = TextBoxGMC.Text.Replace(vbNewLine, "")
            TextBoxPosCPM.Text = TextBoxGMC.Text.IndexOf("CPM")
            If TextBoxPosCPM.Text = -1 Then Err.Raise(5, , "No CPM in the GMC page")
            ' Takes 15 characters starting 6 past the "C" of "CPM"; Val then keeps the leading
            ' number, so "17, ..." gives 17 and text with no leading digits gives 0.
            TextBoxCPM.Text = TextBoxGMC.Text.Substring(TextBoxPosCPM.Text + 6, 15)
            TextBoxCPM.Text = Val(TextBoxCPM.Text)
            ' A zero reading skips the upload and leaves the other boxes unchanged.
            If TextBoxCPM.Text <> 0 Then

                If IO.File.Exists("Debug.txt") Then
                    My.Computer.FileSystem.DeleteFile("Debug.txt")
                End If

                If Me.Visible = True Then My.Computer.Network.DownloadFile("http://www.radmon.org/radmon.php?function=submit" & "&user=" & Uri.EscapeDataString(My.Settings.radmonUser) & "&password=" & Uri.EscapeDataString(My.Settings.radmonPass) & "&value=" & TextBoxCPM.Text & "&unit=CPM", "Debug.txt")

                TextBoxSettings.Text = "radmonUser: " & My.Settings.radmonUser & vbNewLine
                TextBoxSettings.Text = TextBoxSettings.Text & "radmonPass: " & My.Settings.radmonPass & vbNewLine
                TextBoxSettings.Text = TextBoxSettings.Text & "gmcID: " & My.Settings.gmcID & vbNewLine
                TextBoxSettings.Text = TextBoxSettings.Text & "updateInterval: " & My.Settings.updateInterval & vbNewLine
                TextBoxSettings.Text = TextBoxSettings.Text & "gmcTimezone: " & My.Settings.gmcTimezone

                TextBoxDebugRadmon.Text = My.Computer.FileSystem.ReadAllText("Debug.txt")
                TextBoxDebugRadmon.Text = TextBoxDebugRadmon.Text.Replace("<br>", "")

                Dim D As String
                Dim H As Integer
                Dim M As String
                ' Date and minutes come from fixed offsets before "CPM"; the hour is the local
                ' clock hour, e.g. H = 9 shows D & "  9" & M.
                D = TextBoxGMC.Text.Substring(TextBoxPosCPM.Text - 26, 10)
                M = TextBoxGMC.Text.Substring(TextBoxPosCPM.Text - 13, 7)
                H = Date.Now.TimeOfDay.Hours
                TextBoxHeure.Text = D & "  " & H & M
            End If
        End If
        Exit Sub
er:
        TextBoxDebugRadmon.Text = Err.Description
    End Sub

    Private Sub TimerChrono_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerChrono.Tick
        T = T - 1
        Application.DoEvents()
        TextBoxInfo.Text = T
        ' T is reset before RW, so the countdown restarts at updateInterval however long RW takes.
        If T = 0 Then
            T = My.Settings.updateInterval
            TextBoxInfo.Text = "Waiting for connection GMC/radmon..."
            RW()
        End If
    End Sub

    Private Sub TextBoxInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxInfo.Click
        ' A height of 343 marks the expanded view; each click switches to the other size.
        If Me.Height = 343 Then
            Me.Height = 158
            Me.Width = 254
        Else
            Me.Height = 343
            Me.Width = 321
        End If
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Saved to My.Settings and read back into Me.Location on the next load.
        My.Settings.PosX = Me.Location.X
        My.Settings.PosY = Me.Location.Y
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FormAbout.Visible = True
    End Sub
End Class

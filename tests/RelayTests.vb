Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Threading.Tasks
Imports RA_DEC_Adjust
Imports Xunit

''' <summary>
''' The relay's jobs: the program between socat's virtual cables, COM3 to the planetarium software
''' and COM4 to the mount, in a folder of its own.
''' </summary>
Public Class RelayTests
    Implements IDisposable

    ''' <summary>
    ''' Each test runs in its own folder, which the constructor makes the working folder.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly OldFolder As String = Environment.CurrentDirectory
    Private ReadOnly Software As Peer
    Private ReadOnly Mount As Peer
    Private ReadOnly Main As FormMain

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        Software = New Peer("COM3", "planetarium")
        Mount = New Peer("COM4", "mount")
        Main = New FormMain()
        Main.Show()
        ' Settings saved by earlier runs could leave other ports or modes selected, so the
        ' constructor selects the COM3 and COM4 ends that the peers made and turns both modes off.
        Main.ComboBoxSC.SelectedIndex = 2
        Main.ComboBoxAP.SelectedIndex = 3
        Main.CheckBoxEpoch.Checked = False
        Main.CheckBoxShowAdj.Checked = False
        Main.TextBox1.Text = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping first closes both ports and joins their reader threads before the form and
        ' socat go away.
        If Main.ButtonStart.Text = "Stop" Then Main.ButtonStart.PerformClick()
        Main.Dispose()
        Software.Dispose()
        Mount.Dispose()
        ' The old working folder is restored before its own folder is deleted, so later tests do
        ' not resolve paths in a folder that is gone.
        Environment.CurrentDirectory = OldFolder
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Clicks Start, which opens both ports.</summary>
    Private Sub Start()
        Main.ButtonStart.PerformClick()
        Assert.Equal("Stop", Main.ButtonStart.Text)
    End Sub

    ''' <summary>Fixes the date at 2026-12-15, then starts in J2000 mode with Show Adjustments on.</summary>
    Private Sub StartJ2000Mode()
        ' A fixed date keeps the precessed values expected below the same on whatever day the
        ' tests run.
        FormMainTests.TestAt(Main, "2026", "12", "15.00")
        Main.CheckBoxEpoch.Checked = True
        Main.CheckBoxShowAdj.Checked = True
        Main.TextBox1.Text = ""
        Start()
    End Sub

    Private Sub SetAdjust(Ra As String, RaAdd As Boolean, Dec As String, DecAdd As Boolean)
        Main.RAadjust.Text = Ra
        Main.RAadd.Checked = RaAdd
        Main.RASub.Checked = Not RaAdd
        Main.DECadjust.Text = Dec
        Main.DECadd.Checked = DecAdd
        Main.DECsub.Checked = Not DecAdd
    End Sub

    ''' <summary>Sends a command from the software and says what reaches the mount.</summary>
    Private Function Relay(Command As String, Expected As String) As String
        Software.Send(Command)
        ' Take waits for at least Expected.Length characters, 5 s at most, then 300 ms more, and
        ' returns everything that came, so missing or extra bytes show in the assertion instead of
        ' being cut off.
        Return Mount.Take(Expected.Length)
    End Function

    <Fact>
    Sub StartOpensBothPortsAndStopClosesThem()
        Start()
        Assert.True(Main.SerialPort1.IsOpen And Main.SerialPort2.IsOpen)
        Assert.False(Main.ComboBoxSC.Enabled Or Main.ComboBoxAP.Enabled)
        Assert.True(Main.LabelS1.Visible And Main.LabelS4.Visible)

        Main.ButtonStart.PerformClick()
        Assert.Equal("Start", Main.ButtonStart.Text)
        Assert.False(Main.SerialPort1.IsOpen Or Main.SerialPort2.IsOpen)
        Assert.True(Main.ComboBoxSC.Enabled And Main.ComboBoxAP.Enabled)
        Assert.False(Main.LabelS1.Visible)

        Start()
        ' After a stop and a restart, the reopened ports still relay.
        Assert.Equal(":GR#", Relay(":GR#", ":GR#"))
    End Sub

    <Fact>
    Sub MissingPortShowsErrorAndLeavesBothClosed()
        Main.ComboBoxAP.SelectedIndex = 8
        AnswerNextBox("OK")
        Main.ButtonStart.PerformClick()
        ' AnsweredTitle is the title of the error box that AnswerNextBox closed. Both ports must
        ' end up closed, even though the software port alone could have opened.
        Assert.Equal("Serail port error", AnsweredTitle)
        Assert.Equal("Start", Main.ButtonStart.Text)
        Assert.False(Main.SerialPort1.IsOpen Or Main.SerialPort2.IsOpen)
        Assert.True(Main.ComboBoxSC.Enabled)
    End Sub

    <Fact>
    Sub OffsetRelayRewritesRaAndDecAndPassesTheRest()
        SetAdjust("00:01:30.5", True, "00:00:30", False)
        Start()
        ' 12:30:36 + 00:01:30.5 = 12:32:06.5, which is sent as 12:32:06 because the input had no
        ' tenths.
        Assert.Equal(":Sr 12:32:06#", Relay(":Sr 12:30:36#", ":Sr 12:32:06#"))
        Assert.Equal(":Sd -00*00:40#", Relay(":Sd -00*00:10#", ":Sd -00*00:40#"))
        ' Subtracting 30" from -00*00:10 gives -00*00:40, and from +00*00:10 it gives -20", so the
        ' sign flips across zero.
        Assert.Equal(":Sd -00*00:20#", Relay(":Sd +00*00:10#", ":Sd -00*00:20#"))
        Assert.Equal(":MS#", Relay(":MS#", ":MS#"))
        ' Other commands pass through unchanged, and the mount's replies go back to the software.
        Mount.Send("0")
        Assert.Equal("0", Software.Take(1))
        Assert.Equal(":GR#", Relay(":GR#", ":GR#"))
        Mount.Send("12:30:36#")
        Assert.Equal("12:30:36#", Software.Take(9))
        ' An input with tenths keeps them: 36.2 s + 90.5 s = 126.7 s, which is 12:32:06.7.
        Assert.Equal(":Sr 12:32:06.7#", Relay(":Sr 12:30:36.2#", ":Sr 12:32:06.7#"))
        Assert.Equal(":Sd +45*09:50#", Relay(":Sd +45*10:20#", ":Sd +45*09:50#"))
        ' RA comes round past 24 h and below 0 h.
        Assert.Equal(":Sr 00:00:30#", Relay(":Sr 23:59:00#", ":Sr 00:00:30#"))
        Main.RASub.Checked = True
        ' 00:00:30.0 − 00:01:30.5 = −00:01:00.5, which comes round to 23:58:59.5.
        Assert.Equal(":Sr 23:58:59.5#", Relay(":Sr 00:00:30.0#", ":Sr 23:58:59.5#"))

        Main.ButtonLog.PerformClick()
        ' Show Last prints the last incoming and outgoing command for RA and for DEC.
        Assert.Equal(FormMainTests.Lines("LastRa    = :Sr 00:00:30.0", ":Sr 23:58:59.5", "LastDec   = :Sd +45*10:20", ":Sd +45*09:50", "", ""), Main.TextBox1.Text)
    End Sub

    <Fact>
    Sub CommandSplitAcrossArrivalsAndCommandsSharingOneAreRewritten()
        SetAdjust("00:01:00.0", True, "00:01:00", True)
        Start()
        ' The rest comes while the handler waits for the "#", as from the software's own process.
        Task.Run(Sub()
                     Thread.Sleep(300)
                     Software.Send("0:36#")
                 End Sub)
        ' Only ":Sr 12:3" is sent here; Relay's wait pumps messages while the task sends the rest.
        ' The mount must receive one rewritten command, 12:30:36 + 1 min = 12:31:36.
        Assert.Equal(":Sr 12:31:36#", Relay(":Sr 12:3", ":Sr 12:31:36#"))
        ' Both commands in a single send are rewritten, each getting its own minute added.
        Assert.Equal(":Sr 01:01:00#:Sd +10*01:00#", Relay(":Sr 01:00:00#:Sd +10*00:00#", ":Sr 01:01:00#:Sd +10*01:00#"))
    End Sub

    <Fact>
    Sub UnfinishedCommandIsForwardedUnchangedAfterTimeout()
        Main.RAadjust.Text = "00:01:00.0"
        Start()
        Software.Send(":Sr 12:30:36")
        Peer.Pump(3500)
        ' With no "#", the program must stop waiting within the 3.5 s pumped and forward the text
        ' unchanged.
        Assert.Equal(":Sr 12:30:36", Mount.Take(12))
    End Sub

    <Fact>
    Sub J2000ModeHoldsRaAndSendsPrecessedPair()
        StartJ2000Mode()

        Software.Send(":Sr 12:30:36#")
        ' In J2000 mode the program answers "1" to the software itself and holds the RA back, so
        ' nothing reaches the mount yet.
        Assert.Equal("1", Software.Take(1))
        Assert.Equal("", Mount.Take(0))
        Software.Send(":Sd +45*10:20#")
        Assert.Equal("1", Software.Take(1))
        ' Once DEC arrives, both precessed commands leave together for the fixed date: 12:30:36
        ' becomes 12:31:54 and +45*10:20 becomes +45*01:25.
        Assert.Equal(":Sr 12:31:54#:Sd +45*01:25#", Mount.Take(27))
        Mount.Send("11")
        ' The mount's two "1" replies to the pair are swallowed, because the software already has
        ' its answers.
        Assert.Equal("", Software.Take(0))
        Assert.Equal(":MS#", Relay(":MS#", ":MS#"))
        Mount.Send("0")
        Assert.Equal("0", Software.Take(1))
        Assert.Contains(FormMainTests.Lines("InRaCmd   = :Sr 12:30:36#", "NewRaCmd  = :Sr 12:31:54#", "InDecCmd  = :Sd +45*10:20#", "NewDecCmd = :Sd +45*01:25#"), Main.TextBox1.Text)

        Main.CheckBoxShowAdj.Checked = False
        Main.TextBox1.Text = ""
        FormMainTests.TestAt(Main, "1957", "10", "04.81")
        ' Test now precesses the last J2000 position received, not 0,0, back to 1957.
        Assert.Equal(FormMainTests.Lines("CalRaCmd  = :Sr 12:28:33#", "CalDecCmd = :Sd +45*24:19#", "", ""), Main.TextBox1.Text)
    End Sub

    <Fact>
    Sub J2000ModeKeepsRaTenthsAndSouthernDecAndCarriesRoundedSeconds()
        StartJ2000Mode()
        Software.Send(":Sr 06:45:09.0#")
        ' Take(1) discards the program's "1" answer before DEC is sent.
        Software.Take(1)
        Software.Send(":Sd -16*42:58#")
        ' The tenths of the input RA survive into the output, and a southern DEC keeps its minus
        ' sign.
        Assert.Equal(":Sr 06:46:21.2#:Sd -16*44:45#", Mount.Take(29))
        ' Seconds of 59.9 round up into the next minute.
        Software.Send(":Sr 12:30:42#")
        Software.Take(1)
        Software.Send(":Sd +45*10:55#")
        Assert.Equal(":Sr 12:32:00#:Sd +45*02:00#", Mount.Take(27))
        ' The second pair's lines make the box scroll.
        Assert.EndsWith(FormMainTests.Lines("NewDecCmd = :Sd +45*02:00#", "", ""), Main.TextBox1.Text)
    End Sub

    <Fact>
    Sub ActivityLightsFollowTrafficOnlyWhenChecked()
        Main.CheckBoxAct.Checked = True
        ' The idle colour is read before Start, so the lights can be checked returning to it.
        Dim ColorOff As Color = Main.LabelS1.BackColor
        Start()
        Software.Send(":GR#")
        ' Traffic from the software lights S1 lime and S3 red, then both go back to idle; the
        ' mount's reply lights S4 and S2 the same way.
        Assert.True(Peer.WaitFor(Function() Main.LabelS1.BackColor = Color.Lime AndAlso Main.LabelS3.BackColor = Color.Red))
        Assert.True(Peer.WaitFor(Function() Main.LabelS1.BackColor = ColorOff AndAlso Main.LabelS3.BackColor = ColorOff))
        Mount.Take(4)
        Mount.Send("0")
        Assert.True(Peer.WaitFor(Function() Main.LabelS4.BackColor = Color.Lime AndAlso Main.LabelS2.BackColor = Color.Red))
        Assert.True(Peer.WaitFor(Function() Main.LabelS4.BackColor = ColorOff AndAlso Main.LabelS2.BackColor = ColorOff))

        Main.CheckBoxAct.Checked = False
        Software.Send(":GR#")
        Mount.Take(4)
        Mount.Send("0")
        Software.Take(1)
        ' No light may change while the box is unchecked; WaitFor returns False only after its
        ' full 5 s, so this assertion always takes that long.
        Assert.False(Peer.WaitFor(Function() {Main.LabelS1, Main.LabelS2, Main.LabelS3, Main.LabelS4}.Any(Function(L) L.BackColor <> ColorOff)))
    End Sub

    <Fact>
    Sub PortControlsSetTheirPortsLineSettings()
        Main.ComboBoxBaud1.SelectedIndex = 16
        Main.ComboBoxParity1.SelectedIndex = 2
        Main.ComboBoxFlow1.SelectedIndex = 2
        Main.CheckBoxDTR1.Checked = True
        Main.CheckBoxRTS1.Checked = True
        Main.ComboBoxBaud.SelectedIndex = 19
        Main.ComboBoxParity.SelectedIndex = 1
        Main.ComboBoxFlow.SelectedIndex = 1
        Main.CheckBoxDTR.Checked = False
        Main.CheckBoxRTS.Checked = False
        With Main.SerialPort1
            Assert.Equal({19200, Parity.Even, Handshake.RequestToSend, True, True}, {.BaudRate, .Parity, .Handshake, .DtrEnable, .RtsEnable})
        End With
        With Main.SerialPort2
            Assert.Equal({115200, Parity.Odd, Handshake.XOnXOff, False, False}, {.BaudRate, .Parity, .Handshake, .DtrEnable, .RtsEnable})
        End With
    End Sub

    <Fact>
    Sub ListComsShowsFolderPortsWithDevicesSorted()
        ' A device whose name has a closing parenthesis before its port part.
        Process.Start("ln", "-s ""Prolific(R) USB-to-Serial"" COM5").WaitForExit()
        Using Third As New Peer("COM10", "other")
            Main.ButtonGetCom.PerformClick()
            Dim Ports As Form_Ports = Application.OpenForms.OfType(Of Form_Ports)().Single()
            Dim Lines As String() = Ports.ListBox1.Items.Cast(Of String)().ToArray()
            Ports.Close()
            Assert.Equal(4, Lines.Length)
            ' The entries are sorted as text, so COM10 comes before COM3.
            Assert.Matches("^COM10     /dev/pts/\d+$", Lines(0))
            Assert.Matches("^COM3     /dev/pts/\d+$", Lines(1))
            Assert.Matches("^COM4     /dev/pts/\d+$", Lines(2))
            ' COM5's link target holds a parenthesised part of its own, so the device reads as
            ' that text followed by " (COM5)", and the list must split off only the final port
            ' part.
            Assert.Equal("COM5     Prolific(R) USB-to-Serial", Lines(3))
        End Using
    End Sub
End Class

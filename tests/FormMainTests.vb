Imports System.IO
Imports RA_DEC_Adjust
Imports RA_DEC_Adjust.My
Imports Xunit

''' <summary>
''' The main window's own jobs, driven through its controls as a user drives them.
''' </summary>
Public Class FormMainTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test drives its own
    ''' freshly shown window and never one left over from another test.
    ''' </summary>
    Private ReadOnly Main As FormMain
    ''' <summary>
    ''' Each test instance gets its own temporary folder under a random name, so files written by
    ''' one test never meet another's; Dispose deletes the folder with everything in it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Main = New FormMain()
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ExitSavesOnYesOnlyAndClosingSaves ends Main through its Exit button, which leaves it
        ' already disposed, so the second Dispose is skipped.
        If Not Main.IsDisposed Then Main.Dispose()
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Sub ProgramStartsAndStaysOpen()
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RADECAdjust.exe")
        ' The built program runs as its own process under mono with standard error redirected, so
        ' an exception at start-up becomes the failure message.
        Using Program As Process = Process.Start(New ProcessStartInfo("mono", """" & Exe & """") With {.UseShellExecute = False, .RedirectStandardError = True})
            Dim Ended As Boolean = Program.WaitForExit(5000)
            If Not Ended Then Program.Kill()
            ' Passing means the program was still running after 5 s, in which case it has just
            ' been killed; if it ended on its own, what it wrote to standard error says why.
            Assert.False(Ended, Program.StandardError.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Sub StartShowsSavedSettingsAndVersion()
        ' These settings are set before the form is built, so the form must show them as it loads;
        ' a baud setting of 16 is expected to appear as "19200".
        MySettings.Default.RAadjust = "00:01:30.5"
        MySettings.Default.RAsub = True
        MySettings.Default.APbaud = 16
        MySettings.Default.JDyear = "2001"
        Using Form As New FormMain()
            Form.Show()
            Assert.Equal("V2.1-0 ", Form.LabelVersion.Text)
            Assert.Equal("00:01:30.5", Form.RAadjust.Text)
            Assert.True(Form.RASub.Checked)
            Assert.Equal("19200", Form.ComboBoxBaud.Text)
            Assert.Equal("2001", Form.MaskedTextBoxYear.Text)
        End Using
    End Sub

    <Fact>
    Sub HelpShowsTextVersionAndPicture()
        ' A label has no PerformClick, so Dialogs.Click calls its protected OnClick through
        ' reflection.
        Click(Main.LabelHelp)
        Dim Help As Form_Help = Application.OpenForms.OfType(Of Form_Help)().Single()
        Assert.StartsWith("RA/DEC Adjustment program   V2.1-0 1-Feb-2017", Help.Label1.Text)
        Assert.Equal(New Size(567, 310), Help.PictureBox1.Image.Size)
        Help.Close()
    End Sub

    <Fact>
    Sub SaveWritesAdjustFile()
        Dim FileName As String = Path.Combine(Folder, "adjust.txt")
        Main.RAadjust.Text = "00:01:30.5"
        Main.RAadd.Checked = True
        Main.DECadjust.Text = "00:00:30"
        Main.DECsub.Checked = True
        ' The save dialog blocks inside the click, so the answer must be armed first; its timer
        ' then ticks in the dialog's own message loop, types the path and presses Save.
        AnswerNextBox("Save", FileName)
        Main.ButtonSave.PerformClick()
        ' The file holds four lines in this order: the RA offset, the RA direction, the DEC offset
        ' and the DEC direction, with the directions in lower case.
        Assert.Equal({"00:01:30.5", "ra-add", "00:00:30", "dec-sub"}, File.ReadAllLines(FileName))
    End Sub

    <Fact>
    Sub RestoreReadsAdjustFileAndKeepsUnknownDirection()
        Dim FileName As String = Path.Combine(Folder, "adjust.txt")
        ' "RA-SUB" in capitals must still select subtract, while "sideways" matches no direction,
        ' so DECadd, checked beforehand, must stay checked.
        File.WriteAllLines(FileName, {"00:02:10.4", "RA-SUB", "00:00:40", "sideways"})
        Main.RAadd.Checked = True
        Main.DECadd.Checked = True
        AnswerNextBox("Open", FileName)
        Main.ButtonRestore.PerformClick()
        Assert.Equal("00:02:10.4", Main.RAadjust.Text)
        Assert.True(Main.RASub.Checked)
        Assert.Equal("00:00:40", Main.DECadjust.Text)
        Assert.True(Main.DECadd.Checked)
    End Sub

    <Fact>
    Sub NowFillsTodayAndTestPrecessesLastPosition()
        Main.ButtonNow.PerformClick()
        ' Now fills the three date boxes with today's date, with the day's fraction written as
        ' ".00".
        Assert.Equal(Date.Now.ToString("yyyy MM dd") & ".00", Main.MaskedTextBoxYear.Text & " " & Main.MaskedTextBoxMonth.Text & " " & Main.MaskedTextBoxDay.Text)

        Main.CheckBoxShowAdj.Checked = True
        TestAt(Main, "1957", "10", "04.81")
        ' 2451545 is the Julian date of J2000.0, and the final epoch is the Julian date of the
        ' chosen 1957 day. No position has been relayed yet, so the input is RA 0 and DEC 0.
        ' Precessing back takes RA below 0 h, so it comes round to 23:57:50.
        Assert.Equal(Lines("Input epoch = 2451545", "Final epoch = 2436116.30999994", "Input RA  = 0", "Input DEC = 0",
                           "CalRaCmd  = :Sr 23:57:50#", "CalDecCmd = :Sd -00*14:06#", "", ""), Main.TextBox1.Text)
    End Sub

    <Fact>
    Sub TestPrecessesForwardFromJanuary()
        ' January counts as month 13 of the year before; a later date moves RA and DEC the other way.
        TestAt(Main, "2050", "01", "01.50")
        Assert.Equal(Lines("CalRaCmd  = :Sr 00:02:34#", "CalDecCmd = :Sd +00*16:42#", "", ""), Main.TextBox1.Text)
    End Sub

    <Fact>
    Sub ZeroClearShowLastTopMostAndEpochMode()
        Main.RAadjust.Text = "00:01:30.5"
        Main.DECadjust.Text = "00:00:30"
        ' Zero writes RA with tenths of a second and DEC in whole seconds.
        Main.ButtonResetAdj.PerformClick()
        Assert.Equal("00:00:00.0", Main.RAadjust.Text)
        Assert.Equal("00:00:00", Main.DECadjust.Text)

        ' Nothing has been relayed yet, so Show Last prints both last commands empty.
        Main.ButtonLog.PerformClick()
        Assert.Equal(Lines("LastRa    = ", "LastDec   = ", "", ""), Main.TextBox1.Text)
        Main.ButtonClear.PerformClick()
        Assert.Equal("", Main.TextBox1.Text)

        Main.CheckBoxTop.Checked = True
        Assert.True(Main.TopMost)
        Main.CheckBoxTop.Checked = False
        Assert.False(Main.TopMost)

        Main.CheckBoxEpoch.Checked = True
        ' Epoch mode turns off both group boxes; Or here and And below check both boxes in one
        ' assertion.
        Assert.False(Main.GroupBox3.Enabled Or Main.GroupBox4.Enabled)
        Main.CheckBoxEpoch.Checked = False
        Assert.True(Main.GroupBox3.Enabled And Main.GroupBox4.Enabled)
    End Sub

    <Fact>
    Sub ExitSavesOnYesOnlyAndClosingSaves()
        ' There are three rounds: Yes on Exit saves, No does not, and a plain Close saves. Reload
        ' after each round drops the values held in memory, so the next form shows only what was
        ' saved; after No, the values from round 7 are lost and round 5's come back.
        SetAll(Main, 5, "00:03:00.0", True, New Point(120, 140))
        ExitAnswering(Main, "Yes")
        Assert.True(Main.IsDisposed)
        MySettings.Default.Reload()

        Dim Again As New FormMain()
        Again.Show()
        AssertAll(Again, 5, "00:03:00.0", True, New Point(120, 140))
        SetAll(Again, 7, "00:04:00.0", False, New Point(130, 150))
        ExitAnswering(Again, "No")
        MySettings.Default.Reload()

        Again = New FormMain()
        Again.Show()
        AssertAll(Again, 5, "00:03:00.0", True, New Point(120, 140))
        SetAll(Again, 8, "00:05:00.0", False, New Point(120, 140))
        ' Close raises no box, so no answer is armed.
        Again.Close()
        MySettings.Default.Reload()

        Using Last As New FormMain()
            Last.Show()
            AssertAll(Last, 8, "00:05:00.0", False, New Point(120, 140))
        End Using
    End Sub

    Private Shared Sub ExitAnswering(Form As FormMain, Answer As String)
        ' The exit question blocks inside the click, so its answer is armed first.
        AnswerNextBox(Answer)
        Form.ButtonExit.PerformClick()
        ' Takes up the quit message that Application.Exit leaves behind, which would end the next box.
        Application.DoEvents()
    End Sub

    ''' <summary>Sets one control of each kind that the settings keep.</summary>
    Private Shared Sub SetAll(Form As FormMain, Index As Integer, Adjust As String, Checked As Boolean, Place As Point)
        Form.ComboBoxSC.SelectedIndex = Index
        ' Mod 5 keeps the parity index between 0 and 4 for any Index; 7, for example, gives 2.
        Form.ComboBoxParity1.SelectedIndex = Index Mod 5
        Form.RAadjust.Text = Adjust
        Form.RASub.Checked = Checked
        Form.RAadd.Checked = Not Checked
        Form.CheckBoxRTS.Checked = Checked
        Form.CheckBoxEpoch.Checked = Checked
        ' The day text follows Index, so 5 gives "05.50", and each round leaves its own mark.
        Form.MaskedTextBoxDay.Text = Format(Index, "00") & ".50"
        Form.Location = Place
    End Sub

    Private Shared Sub AssertAll(Form As FormMain, Index As Integer, Adjust As String, Checked As Boolean, Place As Point)
        Assert.Equal(Index, Form.ComboBoxSC.SelectedIndex)
        Assert.Equal(Index Mod 5, Form.ComboBoxParity1.SelectedIndex)
        Assert.Equal(Adjust, Form.RAadjust.Text)
        Assert.Equal(Checked, Form.RASub.Checked)
        Assert.Equal(Checked, Form.CheckBoxRTS.Checked)
        Assert.Equal(Checked, Form.CheckBoxEpoch.Checked)
        Assert.Equal(Format(Index, "00") & ".50", Form.MaskedTextBoxDay.Text)
        Assert.Equal(Place, Form.Location)
    End Sub

    ''' <summary>Fills the test date boxes and clicks Test.</summary>
    Friend Shared Sub TestAt(Form As FormMain, Year As String, Month As String, Day As String)
        Form.MaskedTextBoxYear.Text = Year
        Form.MaskedTextBoxMonth.Text = Month
        Form.MaskedTextBoxDay.Text = Day
        ' Clicking Test precesses the last position to the date in the boxes and writes the
        ' commands into TextBox1.
        Form.Button1.PerformClick()
    End Sub

    Friend Shared Function Lines(ParamArray Text() As String) As String
        ' The expected texts end with two empty items, which give the blank line the form writes
        ' after each report.
        Return String.Join(vbNewLine, Text)
    End Function
End Class

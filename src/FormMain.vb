' Relays a serial conversation between SerialPort1 and SerialPort2, rewriting any RA (:Sr) and DEC
' (:Sd) set commands that pass from the first port to the second. FindCommand collects each burst
' from SerialPort1 up to a '#'. It then either shifts the coordinates by the fixed offsets in
' RAadjust and DECadjust, or, with CheckBoxEpoch on, holds the :Sr until its :Sd arrives and sends
' both precessed from J2000 to the date in JD through CalcRaDec. In that mode the relay answers
' "1" to SerialPort1 itself and, through IgnoreResp, leaves SerialPort2's replies unread until a
' :MS command clears them. Traffic counters feed Timer1's activity lights, and port, offset and
' date choices are loaded from and saved to My.Settings.
Imports System.Management
Imports System.IO
Imports System.IO.Ports

Public Class FormMain

    Public Version As String = "V2.1-0 "
    Public Vdate As String = "1-Feb-2017"
    ''' <summary>
    ''' Traffic counters that Timer1_Tick compares in pairs. CountSC1 rises with each burst
    ''' forwarded to SerialPort2, and CountAP2 rises with each reply forwarded to SerialPort1 or
    ''' each "1" sent locally; the tick then sets each pair equal again.
    ''' </summary>
    Private CountSC1 As Integer
    Private CountSC2 As Integer
    Private CountAP1 As Integer
    Private CountAP2 As Integer
    ''' <summary>
    ''' Read once when the form is created, so ButtonGetCom_Click lists only the ports present then;
    ''' Port is reused there as its loop variable.
    ''' </summary>
    Private Ports() As String = SerialPort.GetPortNames
    Private Port As String
    ''' <summary>
    ''' Captured from LabelS1 at load so the activity labels can return to their default colour.
    ''' </summary>
    Private ColorOff As Color
    Private ColorRx As Color = Color.Lime
    Private ColorTx As Color = Color.Red
    Private SaveOnExit As Boolean = True
    ''' <summary>
    ''' Text of the latest burst from SerialPort1; FindCommand fills and rewrites it, and
    ''' SerialPort1_DataReceived then forwards it.
    ''' </summary>
    Private DataIn As String = ""
    ''' <summary>
    ''' Before-and-after text of the last rewritten :Sr and :Sd, shown by ButtonLog_Click.
    ''' </summary>
    Private LastRA As String
    Private LastDEC As String
    Private Path As String = ""
    Private AdjustFile As String = ""
    Private Deg As Single
    Private DegSign As String = ""
    Private M As Single
    Private S As Single
    Private SS As Single
  
    Private NL As String = vbNewLine
    ''' <summary>
    ''' Julian date the epoch path precesses to. It is today at 0h from FormMain_Load, is replaced
    ''' by the typed date when Button1 is clicked, and is used by every later :Sd.
    ''' </summary>
    Private JD As Double
    ''' <summary>
    ''' Julian date of the J2000 epoch (JDate(2000, 1, 1.5) gives this value); the epoch path always
    ''' takes incoming coordinates as referred to it.
    ''' </summary>
    Private J2000 As Double = 2451545.0
    ''' <summary>
    ''' Base of T0 in CalcRaDec, which measures the starting epoch from it.
    ''' </summary>
    Private J1950 As Double = 2433282.423
    Private Yr As Integer
    Private Mo As Integer
    Private Da As Single
    Private Now As Date
    Private Y1 As Integer
    Private M1 As Integer
    Private D1 As Integer
    ''' <summary>
    ''' The held :Sr text (up to 14 characters plus '#') and its length before the '#'. A length of
    ''' 12 is ':Sr HH:MM:SS' and 14 is ':Sr HH:MM:SS.S', which picks whole or tenth seconds for the
    ''' rebuilt RA.
    ''' </summary>
    Private InRa As String
    Private InRaLen As Integer
    ''' <summary>
    ''' Rebuilt commands and the formatted parts that CalcRaDec leaves in the NewRa* and NewDec*
    ''' fields.
    ''' </summary>
    Private NewRaCmd As String
    Private NewDecCmd As String
    Private NewRaH As String
    Private NewRaM As String
    Private NewRaS As String
    Private NewDecD As String
    Private NewDecM As String
    Private NewDecS As String
    ''' <summary>
    ''' DelayWrite stops SerialPort1_DataReceived forwarding a burst while an :Sr waits for its :Sd.
    ''' IgnoreResp leaves SerialPort2's replies unread from the first held :Sr until a :MS is seen.
    ''' </summary>
    Private DelayWrite As Boolean = False
    Private IgnoreResp As Boolean = False
    ''' <summary>
    ''' Incoming coordinates in hours and signed degrees. RaHours is kept from the :Sr so the later
    ''' :Sd can use it, and Button1_Click reuses both.
    ''' </summary>
    Private RaHours As Double
    Private DecDegs As Double

    ''' <summary>
    ''' Restores the window and port choices from My.Settings. Setting each SelectedIndex and
    ''' Checked here raises the matching Changed handler when the value differs, and that handler
    ''' applies baud, parity, handshake, DTR, RTS, TopMost and the epoch group state.
    ''' </summary>
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim A As Integer

        ' Turns off the cross-thread check so the DataReceived handlers, which run on a worker
        ' thread, can read checkboxes and the adjust boxes. They write TextBox1 through Invoke.
        Control.CheckForIllegalCrossThreadCalls = False
        'Checks window is not off screen
        If Location.X < 0 Or Location.Y < 0 Then
            Location = New Point(0, 0)
        End If
        ' Must be added to load project upgrade settings
        If My.Settings.NeedUpgrade Then
            My.Settings.Upgrade()
        End If
        Now = Date.Now
        Y1 = Now.Year
        M1 = Now.Month
        D1 = Now.Day
        ' Day is a whole number here, so JD is today at 0h and always ends in .5.
        JD = JDate(Y1, M1, D1)

        LabelVersion.Text = Version
        ToolTip1.SetToolTip(LabelVersion, Vdate)
        ColorOff = LabelS1.BackColor

        ' Both lists hold COM1 to COM255 in order, so a saved SelectedIndex n stands for COM(n+1),
        ' and ButtonStart_Click uses the item text as the port name.
        For A = 1 To 255
            ComboBoxSC.Items.Add("COM" & A)
            ComboBoxAP.Items.Add("COM" & A)
        Next

        CheckBoxTop.Checked = My.Settings.TopMost
        ComboBoxSC.SelectedIndex = My.Settings.SCcom
        ComboBoxAP.SelectedIndex = My.Settings.APcom
        ' Items are strings; ComboBoxBaud_SelectedIndexChanged converts the chosen one to the
        ' numeric BaudRate.
        ComboBoxBaud.Items.Add("50")
        ComboBoxBaud.Items.Add("75")
        ComboBoxBaud.Items.Add("110")
        ComboBoxBaud.Items.Add("134")
        ComboBoxBaud.Items.Add("150")
        ComboBoxBaud.Items.Add("300")
        ComboBoxBaud.Items.Add("600")
        ComboBoxBaud.Items.Add("1200")
        ComboBoxBaud.Items.Add("1800")
        ComboBoxBaud.Items.Add("2000")
        ComboBoxBaud.Items.Add("2400")
        ComboBoxBaud.Items.Add("3600")
        ComboBoxBaud.Items.Add("4800")
        ComboBoxBaud.Items.Add("7200")
        ComboBoxBaud.Items.Add("9600")
        ComboBoxBaud.Items.Add("14400")
        ComboBoxBaud.Items.Add("19200")
        ComboBoxBaud.Items.Add("38400")
        ComboBoxBaud.Items.Add("57600")
        ComboBoxBaud.Items.Add("115200")
        ComboBoxBaud.SelectedIndex = My.Settings.APbaud

        ComboBoxBaud1.Items.Add("50")
        ComboBoxBaud1.Items.Add("75")
        ComboBoxBaud1.Items.Add("110")
        ComboBoxBaud1.Items.Add("134")
        ComboBoxBaud1.Items.Add("150")
        ComboBoxBaud1.Items.Add("300")
        ComboBoxBaud1.Items.Add("600")
        ComboBoxBaud1.Items.Add("1200")
        ComboBoxBaud1.Items.Add("1800")
        ComboBoxBaud1.Items.Add("2000")
        ComboBoxBaud1.Items.Add("2400")
        ComboBoxBaud1.Items.Add("3600")
        ComboBoxBaud1.Items.Add("4800")
        ComboBoxBaud1.Items.Add("7200")
        ComboBoxBaud1.Items.Add("9600")
        ComboBoxBaud1.Items.Add("14400")
        ComboBoxBaud1.Items.Add("19200")
        ComboBoxBaud1.Items.Add("38400")
        ComboBoxBaud1.Items.Add("57600")
        ComboBoxBaud1.Items.Add("115200")
        ComboBoxBaud1.SelectedIndex = My.Settings.SCbaud

        ' Order matches System.IO.Ports.Parity (None, Odd, Even, Mark, Space), since the handlers
        ' assign SelectedIndex directly as the enum value.
        ComboBoxParity.Items.Add("None")
        ComboBoxParity.Items.Add("Odd")
        ComboBoxParity.Items.Add("Even")
        ComboBoxParity.Items.Add("Mark")
        ComboBoxParity.Items.Add("Space")
        ComboBoxParity.SelectedIndex = My.Settings.APparity

        ComboBoxParity1.Items.Add("None")
        ComboBoxParity1.Items.Add("Odd")
        ComboBoxParity1.Items.Add("Even")
        ComboBoxParity1.Items.Add("Mark")
        ComboBoxParity1.Items.Add("Space")
        ComboBoxParity1.SelectedIndex = My.Settings.SCparity

        ' Index is assigned as System.IO.Ports.Handshake, so None, Xon/Xoff and Hardware become
        ' None, XOnXOff and RequestToSend.
        ComboBoxFlow.Items.Add("None")
        ComboBoxFlow.Items.Add("Xon/Xoff")
        ComboBoxFlow.Items.Add("Hardware")
        ComboBoxFlow.SelectedIndex = My.Settings.APflow

        ComboBoxFlow1.Items.Add("None")
        ComboBoxFlow1.Items.Add("Xon/Xoff")
        ComboBoxFlow1.Items.Add("Hardware")
        ComboBoxFlow1.SelectedIndex = My.Settings.SCflow

        CheckBoxDTR.Checked = My.Settings.APdtr
        CheckBoxRTS.Checked = My.Settings.APrts
        CheckBoxDTR1.Checked = My.Settings.SCdtr
        CheckBoxRTS1.Checked = My.Settings.SCrts

        RAadjust.Text = My.Settings.RAadjust
        DECadjust.Text = My.Settings.DECadjust
        RAadd.Checked = My.Settings.RAadd
        RASub.Checked = My.Settings.RAsub
        DECadd.Checked = My.Settings.DECadd
        DECsub.Checked = My.Settings.DECsub

        CheckBoxAct.Checked = My.Settings.Activity
        CheckBoxEpoch.Checked = My.Settings.J2000
        CheckBoxShowAdj.Checked = My.Settings.ShowAdj

        Path = My.Settings.SaveRestorPath
        If Path = "" Then
            ' Falls back to the program's folder. CodeBase is a file URI, and dropping everything
            ' up to the first backslash removes its scheme prefix.
            Path = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase)
            Path = Mid$(Path, InStr(Path, "\") + 1)
        End If

        MaskedTextBoxYear.Text = My.Settings.JDyear
        MaskedTextBoxMonth.Text = My.Settings.JDmonth
        MaskedTextBoxDay.Text = My.Settings.JDday

        ' Activity labels stay hidden until ButtonStart_Click opens the ports.
        LabelS1.Visible = False
        LabelS2.Visible = False
        LabelS3.Visible = False
        LabelS4.Visible = False

    End Sub

    ''' <summary>
    ''' Closes any open port, then writes every control back to My.Settings unless the exit prompt
    ''' was answered No.
    ''' </summary>
    Private Sub FormMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If SerialPort1.IsOpen Then SerialPort1.Close()
        If SerialPort2.IsOpen Then SerialPort2.Close()

        If SaveOnExit = True Then
            My.Settings.SCcom = ComboBoxSC.SelectedIndex
            My.Settings.APcom = ComboBoxAP.SelectedIndex
            My.Settings.APbaud = ComboBoxBaud.SelectedIndex
            My.Settings.SCbaud = ComboBoxBaud1.SelectedIndex
            My.Settings.APflow = ComboBoxFlow.SelectedIndex
            My.Settings.SCflow = ComboBoxFlow1.SelectedIndex
            My.Settings.APparity = ComboBoxParity.SelectedIndex
            My.Settings.SCparity = ComboBoxParity1.SelectedIndex

            My.Settings.APdtr = CheckBoxDTR.Checked
            My.Settings.SCdtr = CheckBoxDTR1.Checked
            My.Settings.APrts = CheckBoxRTS.Checked
            My.Settings.SCrts = CheckBoxRTS1.Checked

            My.Settings.TopMost = CheckBoxTop.Checked

            My.Settings.Activity = CheckBoxAct.Checked
            My.Settings.ShowAdj = CheckBoxShowAdj.Checked
            My.Settings.RAadjust = RAadjust.Text
            My.Settings.DECadjust = DECadjust.Text
            My.Settings.RAadd = RAadd.Checked
            My.Settings.RAsub = RASub.Checked
            My.Settings.DECadd = DECadd.Checked
            My.Settings.DECsub = DECsub.Checked
            My.Settings.SaveRestorPath = Path
            My.Settings.J2000 = CheckBoxEpoch.Checked
            My.Settings.JDyear = MaskedTextBoxYear.Text
            My.Settings.JDmonth = MaskedTextBoxMonth.Text
            My.Settings.JDday = MaskedTextBoxDay.Text


            ' Cleared so FormMain_Load does not call Upgrade again on the next start.
            My.Settings.NeedUpgrade = False

            My.Settings.Save()
        End If
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Dim Response As String

        ' A No answer only clears SaveOnExit; FormMain_FormClosing reads that flag while
        ' Application.Exit closes the form.
        Response = MsgBox("Save settings", MsgBoxStyle.YesNo, "Serial Port Relay")
        If Response = MsgBoxResult.No Then SaveOnExit = False
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Runs on a port worker thread for each arrival. FindCommand blocks until a full burst is in
    ''' DataIn, and the burst, possibly rewritten, is forwarded unless an :Sr is being held. After a
    ''' timeout the partial text is still forwarded unchanged.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        FindCommand()
    
        If Not DelayWrite Then
            SerialPort2.Write(DataIn)

            CountSC1 += 1
        End If

    End Sub

    ''' <summary>
    ''' Forwards replies from SerialPort2 to SerialPort1. While IgnoreResp is set the bytes are left
    ''' in the buffer, so the :MS step in FindCommand can throw them all away at once.
    ''' </summary>
    Private Sub SerialPort2_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived

        If Not IgnoreResp Then
            SerialPort1.Write(SerialPort2.ReadExisting)

            CountAP2 += 1
        End If

    End Sub

    ''' <summary>
    ''' Reads a burst from SerialPort1 and rewrites any :Sr and :Sd in it, in the mode CheckBoxEpoch
    ''' picks. Results go into DataIn and the shared fields, not a return value.
    ''' </summary>
    Private Sub FindCommand()
        Dim Command As Boolean = True
        Dim Cmds() As String

        Dim Sep As String = "#"
        Dim DecAdjust As Single
        Dim DecSec As Single
        Dim DecD As Integer
        Dim DecM As Integer
        Dim DecS As Single
        Dim DecSInt As Integer
        Dim A As Integer
        Dim RaAdjust As Single
        Dim RaS As Single
        Dim RsH As Integer
        Dim RsM As Integer
        Dim RsS As Integer
        Dim PosRaS As Single
        Dim Start As Long
        Dim Current As Long
        Dim RsSt As Integer
        Dim F1 As Integer
        Dim Ts As Integer

        DataIn = ""
        'Starting time (sec)
        Start = Int(Date.Now.Ticks / TimeSpan.TicksPerSecond)
        ' Keeps appending until the text ends in '#'. Both times are whole seconds, so a burst
        ' that never ends in '#' is given up after two to three seconds.
        Do While Microsoft.VisualBasic.Right(DataIn, 1) <> "#"
            DataIn = DataIn & SerialPort1.ReadExisting
            'Current time (Sec)
            Current = Int(Date.Now.Ticks / TimeSpan.TicksPerSecond)
            If (Current - Start) > 2 Then
                'Exit if timed out
                Command = False
                Exit Do
            End If
        Loop


        If Command Then

            'Split DataIn into individual commands
            Cmds = Split(DataIn, Sep)

            ' Splitting on '#' drops the separators, so each element is a bare command, and the
            ' empty element after the final '#' matches no test. Example: ':Sr 05:30:00#:Sd
            ' +10*00:00#' gives ':Sr 05:30:00', ':Sd +10*00:00' and ''.
            For A = 0 To UBound(Cmds)
                NewRaCmd = ""
                NewDecCmd = ""

                ' Field positions in an :Sr are hours at 5-6, minutes at 8-9, seconds at 11-12,
                ' and a tenth digit at 14 in the 14-character form.
                If Mid(Cmds(A), 1, 4) = ":Sr " Then
                    'RA= xx:xx:xx

                    If CheckBoxEpoch.Checked = True Then
                        ' Keeps the :Sr as received so the :Sd step can cut it from DataIn.
                        ' DelayWrite holds this burst back, and the relay itself answers
                        ' SerialPort1 with '1'.
                        InRa = Mid(Cmds(A), 1, 14) & "#"
                        InRaLen = Cmds(A).Length
                        RaHours = RAtoHours(CInt(Mid(Cmds(A), 5, 2)), CInt(Mid(Cmds(A), 8, 2)), CSng(Mid(Cmds(A), 11, 4)))
                        DelayWrite = True
                        IgnoreResp = True
                        SerialPort1.Write("1")
                        CountAP2 += 1
                    Else
                        'Convert string to seconds
                        RaS = CDbl(Mid(Cmds(A), 5, 2)) * 3600 + CDbl(Mid(Cmds(A), 8, 2)) * 60 + CDbl(Mid(Cmds(A), 11, 4))
                        ' RAadjust text positions are hours 1-2, minutes 4-5, seconds 7-8 and a
                        ' tenth at 10, all turned into seconds as RaS is.
                        RaAdjust = CDbl(Mid(Me.RAadjust.Text, 1, 2)) * 3600 + CDbl(Mid(Me.RAadjust.Text, 4, 2)) * 60 + CDbl(Mid(Me.RAadjust.Text, 7, 2)) + CDbl(Mid(Me.RAadjust.Text, 10, 1)) * 0.1


                        ' Example: 23:50:00 plus 00:15:00.0 gives 86700 s, which the wrap below
                        ' turns into 300 s, or 00:05:00. 00:05:00 minus 00:10:00 gives -300 s, and
                        ' Int rounding down makes that 86100 s, or 23:55:00.
                        If RAadd.Checked = True Then
                            PosRaS = RaS + RaAdjust
                        Else
                            PosRaS = RaS - RaAdjust
                        End If
                        ' Wraps into 0..24 h, so an offset past 0 h or 24 h comes round the other side.
                        PosRaS = PosRaS - Int(PosRaS / 86400) * 86400

                        'Convert seconds to H M S.S
                        RsH = Int(PosRaS / 3600)
                        ' Minutes and whole seconds are what remains after the larger units. For
                        ' example, 300.5 s gives 0 h, 5 min, 0 s and, for the long form, tenth
                        ' digit 5.
                        RsM = Int(PosRaS / 60) - RsH * 60
                        RsS = Int(PosRaS) - RsH * 3600 - RsM * 60
                        ' Tenths are computed and written back only for the 14-character form; a
                        ' 12-character ':Sr HH:MM:SS' has no place for them.
                        If Cmds(A).Length = 14 Then
                            RsSt = Int(PosRaS * 10) - ((RsH * 3600) + (RsM * 60) + RsS) * 10
                        End If
                        ' Mid as a statement overwrites the digits in place, so the command keeps
                        ' its length and separators.
                        Mid(Cmds(A), 5, 2) = Format(RsH, "00")
                        Mid(Cmds(A), 8, 2) = Format(RsM, "00")
                        Mid(Cmds(A), 11, 2) = Format(RsS, "00")
                        If Cmds(A).Length = 14 Then
                            Mid(Cmds(A), 14, 1) = Format(RsSt, "0")
                        End If
                        ' Only the first :Sr in DataIn is located. The new text has the same
                        ' length, so writing it over the old leaves every later command where it
                        ' was.
                        F1 = InStr(DataIn, ":Sr ")
                        LastRA = Mid(DataIn, F1, Cmds(A).Length) & vbNewLine & Cmds(A)
                        Mid(DataIn, F1, Cmds(A).Length) = Cmds(A)
                    End If
                End If

                ' DEC field positions are sign at 5, degrees 6-7, minutes 9-10 and seconds 12-13.
                If Mid(Cmds(A), 1, 4) = ":Sd " Then
                    'DEC= xxx*xx:xx

                    If CheckBoxEpoch.Checked = True Then

                        'Ts=-1 for negitive declination, Ts=1 for positive declination
                        Ts = 1
                        ' Example: '-05*30:00' gives (5 + 30/60 + 0) * -1 = -5.5 degrees.
                        If Mid(Cmds(A), 5, 1) = "-" Then Ts = -1

                        DecDegs = (CDbl(Mid(Cmds(A), 6, 2)) + (CDbl(Mid(Cmds(A), 9, 2)) / 60.0) + (CDbl(Mid(Cmds(A), 12, 2)) / 3600.0)) * Ts

                        ' Uses RaHours kept from the held :Sr, so an :Sd that arrives with no :Sr
                        ' before it in this mode is converted with whatever RA was last stored.
                        CalcRaDec(J2000, JD, RaHours, DecDegs)
                        NewRaCmd = ":Sr " & NewRaH & ":" & NewRaM & ":" & NewRaS & "#"
                        NewDecCmd = ":Sd " & NewDecD & "*" & NewDecM & ":" & NewDecS & "#"
                        LastRA = NewRaCmd
                        LastDEC = NewDecCmd

                        If CheckBoxShowAdj.Checked = True Then
                            ' This runs on the port's thread, so the window's own thread writes TextBox1.
                            Me.Invoke(New MethodInvoker(Sub()
                                                            TextBox1.SelectedText = "InRaCmd   = " & InRa & NL
                                                            TextBox1.SelectedText = "NewRaCmd  = " & NewRaCmd & NL
                                                            TextBox1.SelectedText = "InDecCmd  = " & Mid(Cmds(A), 1, 13) & "#" & NL
                                                            TextBox1.SelectedText = "NewDecCmd = " & NewDecCmd & NL & NL
                                                        End Sub))
                        End If

                        ' DelayWrite goes False so this burst is sent, while IgnoreResp stays
                        ' True, so SerialPort2's replies to the rebuilt pair stay unread until the
                        ' next :MS.
                        DelayWrite = False
                        IgnoreResp = True
                        SerialPort1.Write("1")
                        CountAP2 += 1
                        ' Puts the two rebuilt commands in place of the :Sd and drops a held :Sr that
                        ' came in this read, keeping any other commands. DelayWrite is now False, so
                        ' the caller sends them together.
                        DataIn = Replace(Replace(DataIn, InRa, ""), Cmds(A) & "#", NewRaCmd & NewDecCmd)
                    Else

                        'Convert string to seconds and sign
                        DecSec = CDbl(Mid(Cmds(A), 6, 2)) * 3600 + CDbl(Mid(Cmds(A), 9, 2)) * 60 + CDbl(Mid(Cmds(A), 12, 2))
                        ' Example: '-05*10:00' is 18600 s, which becomes -18600 here.
                        If Mid(Cmds(A), 5, 1) = "-" Then DecSec = DecSec * (-1)

                        'Apply adjust sign 
                        DecAdjust = CDbl(Mid(Me.DECadjust.Text, 1, 2)) * 3600 + CDbl(Mid(Me.DECadjust.Text, 4, 2)) * 60 + CDbl(Mid(Me.DECadjust.Text, 7, 2))

                        ' Continuing the example, a DECadjust of 01:00:00 added gives -15000 s.
                        ' The sign goes to position 5 and the magnitude splits into 4, 10 and 0,
                        ' so the command becomes '-04*10:00'.
                        If DECadd.Checked = True Then
                            DecS = DecSec + DecAdjust
                        Else
                            'DEC sub
                            DecS = DecSec - DecAdjust
                        End If

                        ' Set sign
                        If DecS < 0 Then
                            Mid(Cmds(A), 5, 1) = "-"
                            DecS = DecS * (-1)
                        Else
                            Mid(Cmds(A), 5, 1) = "+"
                        End If

                        ' Fix truncates toward zero; DecS is already positive here, so each part
                        ' is a plain whole count.
                        DecD = Fix(DecS / 3600)
                        DecM = Fix(DecS / 60) - DecD * 60
                        DecSInt = Fix(DecS) - (DecD * 3600) - DecM * 60

                        Mid(Cmds(A), 6, 2) = Format(DecD, "00")
                        Mid(Cmds(A), 9, 2) = Format(DecM, "00")
                        Mid(Cmds(A), 12, 2) = Format(DecSInt, "00")
                        ' As for RA, only the first :Sd is found and overwritten in place with
                        ' text of the same length.
                        F1 = InStr(DataIn, ":Sd ")
                        LastDEC = Mid(DataIn, F1, Cmds(A).Length) & NL & Cmds(A)
                        Mid(DataIn, F1, Cmds(A).Length) = Cmds(A)

                    End If

                End If

                ' Seeing :MS while replies are held discards everything SerialPort2 has buffered
                ' and resumes forwarding. The :MS itself is sent after this returns, so its reply
                ' is forwarded.
                If Mid(Cmds(A), 1, 3) = ":MS" And IgnoreResp Then
                    SerialPort2.ReadExisting()
                    IgnoreResp = False
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Toggles the relay, either opening both ports and the activity display or closing them.
    ''' Counters start from zero so no light shows earlier traffic.
    ''' </summary>
    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        Try
            If Not SerialPort1.IsOpen Then
                ' Stop told to start
                SerialPort1.PortName = ComboBoxSC.Items(ComboBoxSC.SelectedIndex)

                SerialPort2.PortName = ComboBoxAP.Items(ComboBoxAP.SelectedIndex)

                CountSC1 = 0
                CountAP1 = 0
                CountSC2 = 0
                CountAP2 = 0

                ' SerialPort1 opens first. If SerialPort2 then fails, the Catch closes SerialPort1
                ' again and re-enables ComboBoxSC.
                SerialPort1.Open()
                ComboBoxSC.Enabled = False

                SerialPort2.Open()
                ComboBoxAP.Enabled = False

                ButtonStart.Text = "Stop"

                ' Timer1 drives the activity labels only while the relay runs.
                Timer1.Enabled = True

                LabelS1.Visible = True
                LabelS2.Visible = True
                LabelS3.Visible = True
                LabelS4.Visible = True

            Else
                ' Start told to stop
                SerialPort1.Close()
                SerialPort2.Close()

                ComboBoxSC.Enabled = True
                ComboBoxAP.Enabled = True
                ButtonStart.Text = "Start"

                Timer1.Enabled = False

                LabelS1.Visible = False
                LabelS2.Visible = False
                LabelS3.Visible = False
                LabelS4.Visible = False

            End If

        Catch ex As Exception

            MsgBox(ex.Message, 0, "Serail port error")
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
                ComboBoxSC.Enabled = True
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Each light pair shows whether its counters differ at this tick, and setting them equal
    ''' afterward makes the next tick report only new traffic. With CheckBoxAct off the lights stay
    ''' dark, but the counters are still levelled.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If CheckBoxAct.Checked = True Then

            If CountAP1 <> CountAP2 Then
                LabelS2.BackColor = ColorTx
                LabelS4.BackColor = ColorRx
            Else
                LabelS2.BackColor = ColorOff
                LabelS4.BackColor = ColorOff
            End If
            CountAP2 = CountAP1

            If CountSC1 <> CountSC2 Then
                LabelS1.BackColor = ColorRx
                LabelS3.BackColor = ColorTx
            Else
                LabelS1.BackColor = ColorOff
                LabelS3.BackColor = ColorOff
            End If
            CountSC2 = CountSC1


        Else
            LabelS2.BackColor = ColorOff
            LabelS4.BackColor = ColorOff
            LabelS1.BackColor = ColorOff
            LabelS3.BackColor = ColorOff
            CountAP2 = CountAP1
            CountSC2 = CountSC1

        End If

    End Sub

    Private Sub CheckBoxTop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxTop.CheckedChanged
        If CheckBoxTop.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

    End Sub

    ''' <summary>
    ''' Converts the chosen string, for example '9600', to the numeric rate for SerialPort2.
    ''' </summary>
    Private Sub ComboBoxBaud_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxBaud.SelectedIndexChanged
        SerialPort2.BaudRate = ComboBoxBaud.SelectedItem
    End Sub

    Private Sub ComboBoxParity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxParity.SelectedIndexChanged
        ' SelectedIndex is cast to the Parity enum, which relies on the item order set in
        ' FormMain_Load.
        SerialPort2.Parity = ComboBoxParity.SelectedIndex
    End Sub

    Private Sub ComboBoxFlow_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxFlow.SelectedIndexChanged
        ' Uses the same index-to-enum mapping for Handshake, so 'Hardware' at index 2 means
        ' RequestToSend.
        SerialPort2.Handshake = ComboBoxFlow.SelectedIndex
    End Sub

    Private Sub CheckBoxDTR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDTR.CheckedChanged
        If CheckBoxDTR.Checked = True Then
            SerialPort2.DtrEnable = True
        Else
            SerialPort2.DtrEnable = False
        End If

    End Sub

    Private Sub CheckBoxRTS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxRTS.CheckedChanged
        If CheckBoxRTS.Checked = True Then
            SerialPort2.RtsEnable = True
        Else
            SerialPort2.RtsEnable = False
        End If
    End Sub

    ''' <summary>
    ''' Settings for SerialPort1, the side whose commands FindCommand rewrites, mirror the ones
    ''' above for SerialPort2.
    ''' </summary>
    Private Sub ComboBoxBaud1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxBaud1.SelectedIndexChanged
        SerialPort1.BaudRate = ComboBoxBaud1.SelectedItem
    End Sub

    Private Sub ComboBoxParity1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxParity1.SelectedIndexChanged
        SerialPort1.Parity = ComboBoxParity1.SelectedIndex
    End Sub

    Private Sub ComboBoxFlow1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxFlow1.SelectedIndexChanged
        SerialPort1.Handshake = ComboBoxFlow1.SelectedIndex
    End Sub

    Private Sub CheckBoxDTR1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxDTR1.CheckedChanged
        If CheckBoxDTR1.Checked = True Then
            SerialPort1.DtrEnable = True
        Else
            SerialPort1.DtrEnable = False
        End If
    End Sub

    Private Sub CheckBoxRTS1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxRTS1.CheckedChanged
        If CheckBoxRTS1.Checked = True Then
            SerialPort1.RtsEnable = True
        Else
            SerialPort1.RtsEnable = False
        End If

    End Sub

    Private Sub LabelHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelHelp.Click
        Form_Help.Show()
    End Sub

    ''' <summary>
    ''' Lists ports in the Form_Ports window. It adds every working Plug and Play device whose name
    ''' contains '(COM' first, then each name from Ports that matched none of them.
    ''' </summary>
    Private Sub ButtonGetCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetCom.Click
        Dim Start As Integer
        Dim Found As Boolean
        Dim A As Integer
        Dim Searcher As ManagementObjectSearcher
        Dim Collection As ManagementObjectCollection
        Dim Item As ManagementObject
        Dim Names As String
        Dim Line As List(Of String) = New List(Of String)
        Dim PortDes() As String

        Form_Ports.ListBox1.Items.Clear()

        ' List ports with name
        Try
            ' WMI query of all Plug and Play devices; any failure is swallowed so the plain port
            ' list below still appears.
            Searcher = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_PnPEntity")
            Collection = Searcher.Get()

            For Each Item In Collection
                Names = Item.GetPropertyValue("Name")
                Start = InStr(Names, "(COM")
                ' Devices whose Status is not 'OK' are treated as if they had no port.
                If Item.GetPropertyValue("Status") <> "OK" Then Start = 0
                If Start > 0 Then
                    A = InStr(Start, Names, ")")
                    ' Example: 'USB Serial Port (COM3)' has '(' at 17 and ')' at 22, which gives
                    ' 'COM3     USB Serial Port' with the port name first.
                    Line.Add(Mid(Names, Start + 1, A - Start - 1) & "     " & Mid(Names, 1, Start - 2))
                End If
            Next

            ' This is a text sort, so COM10 comes before COM2.
            Line.Sort()
            For Start = 0 To Line.Count - 1
                Form_Ports.ListBox1.Items.Add(Line.Item(Start))
            Next
        Catch
        End Try

        'List ports with no name
        Found = False

        ' A trailing non-digit is cut from each name before comparing, so 'COM3x' matches 'COM3'.
        ' Found is reset after a match so the next port is tested fresh.
        For Each Port In Ports
            For A = 0 To Line.Count - 1
                PortDes = Split(Line.Item(A), " ")
                If Not Char.IsDigit(Microsoft.VisualBasic.Right(Port, 1)) Then
                    Port = Mid(Port, 1, Port.Length - 1)
                End If

                ' PortDes(0) is the text before the first space, which is the COM name put first
                ' by the step above.
                If PortDes(0) = Port Then
                    Found = True
                End If
            Next
            If Not Found Then
                Form_Ports.ListBox1.Items.Add(Port)
            Else
                Found = False
            End If
        Next

        Form_Ports.Show()

    End Sub

    ''' <summary>
    ''' Shows the before-and-after pairs stored by FindCommand; in epoch mode only the rebuilt
    ''' commands are stored.
    ''' </summary>
    Private Sub ButtonLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLog.Click
        TextBox1.SelectedText = "LastRa    = " & LastRA & NL
        TextBox1.SelectedText = "LastDec   = " & LastDEC & NL & NL
    End Sub

    ''' <summary>
    ''' Reads an offset file in the layout ButtonSave_Click writes: four lines holding the RA
    ''' offset, 'ra-add' or 'ra-sub', the DEC offset, then 'dec-add' or 'dec-sub'. The loop repeats,
    ''' so the last group wins, and an unknown direction leaves its buttons unchanged.
    ''' </summary>
    Private Sub ButtonRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRestore.Click

        Dim Direction As String

        OpenFileDialog1.ReadOnlyChecked = True
        OpenFileDialog1.Filter = "Adjust RA/DEC files (*.txt)|*.txt|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.InitialDirectory = Path


        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AdjustFile = OpenFileDialog1.FileName

            Try
                Using MyReader As New StreamReader(AdjustFile, System.Text.Encoding.Default)
                    While Not MyReader.EndOfStream
                        RAadjust.Text = MyReader.ReadLine
                        Direction = LCase(MyReader.ReadLine)
                        If Direction = "ra-add" Then RAadd.Checked = True
                        If Direction = "ra-sub" Then RASub.Checked = True
                        DECadjust.Text = MyReader.ReadLine
                        Direction = LCase(MyReader.ReadLine)
                        If Direction = "dec-add" Then DECadd.Checked = True
                        If Direction = "dec-sub" Then DECsub.Checked = True
                    End While
                End Using
            Catch ex As Exception
                MsgBox("File:" & vbNewLine & AdjustFile & vbNewLine & vbNewLine & ex.Message, 0, "Error restoring adjust file")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Writes the four-line offset file that ButtonRestore_Click reads. A direction is written as
    ''' 'sub' whenever the add button is not checked, and False in the StreamWriter overwrites any
    ''' existing file.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim OutF As System.IO.StreamWriter = Nothing

        SaveFileDialog1.InitialDirectory = Path
        SaveFileDialog1.FileName = AdjustFile
        SaveFileDialog1.Filter = "Adjust RA/DEC files (*.txt)|*.txt"


        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AdjustFile = SaveFileDialog1.FileName
            Try
                OutF = New StreamWriter(AdjustFile, False, System.Text.Encoding.UTF8)
                OutF.WriteLine(RAadjust.Text)
                If RAadd.Checked = True Then
                    OutF.WriteLine("ra-add")
                Else
                    OutF.WriteLine("ra-sub")
                End If

                OutF.WriteLine(DECadjust.Text)

                If DECadd.Checked = True Then
                    OutF.WriteLine("dec-add")
                Else
                    OutF.WriteLine("dec-sub")
                End If


                OutF.Close()
            Catch ex As Exception
                MsgBox("File:" & vbNewLine & AdjustFile & vbNewLine & vbNewLine & ex.Message, 0, "Error saving adjust file")
            End Try

        End If


    End Sub

    Private Sub ButtonNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNow.Click
        Dim D As DateTime

        D = System.DateTime.Now

        MaskedTextBoxYear.Text = Format(D.Year, "0000")
        MaskedTextBoxMonth.Text = Format(D.Month, "00")
        ' The day gets two decimals, for example '05.00', so a fraction of a day can be typed
        ' before Button1 turns it into JD.
        MaskedTextBoxDay.Text = Format(D.Day, "00.00")


    End Sub

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Sets JD from the typed date, which later epoch-mode :Sd commands then use. It also shows the
    ''' precession of the last received RaHours and DecDegs, both zero before any arrive.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DecCmd As String
        Dim RaCmd As String

        ' The masked text is converted on assignment, and Da is Single, so a fractional day
        ' survives.
        Yr = MaskedTextBoxYear.Text
        Mo = MaskedTextBoxMonth.Text
        Da = MaskedTextBoxDay.Text

        JD = JDate(Yr, Mo, Da)

        CalcRaDec(J2000, JD, RaHours, DecDegs)
        RaCmd = ":Sr " & NewRaH & ":" & NewRaM & ":" & NewRaS & "#"
        DecCmd = ":Sd " & NewDecD & "*" & NewDecM & ":" & NewDecS & "#"

        TextBox1.SelectedText = "CalRaCmd  = " & RaCmd & NL
        TextBox1.SelectedText = "CalDecCmd = " & DecCmd & NL & NL

    End Sub

    ''' <summary>
    ''' Precesses RA (hours) and DEC (degrees) from InitEpoch to FinalEpoch, both Julian dates. It
    ''' turns them into a unit vector, rotates that with a matrix built from the two epochs, and
    ''' turns the result back, leaving the formatted parts in the NewRa* and NewDec* fields for the
    ''' caller.
    ''' </summary>
    Public Function CalcRaDec(ByVal InitEpoch As Double, ByVal FinalEpoch As Double, ByVal RAhours As Double, ByVal DECdegs As Double)
        If CheckBoxShowAdj.Checked = True Then
            ' The relay calls this on the port's thread, so the window's own thread writes TextBox1.
            Me.Invoke(New MethodInvoker(Sub()
                                            TextBox1.SelectedText = "Input epoch = " & InitEpoch & NL
                                            TextBox1.SelectedText = "Final epoch = " & FinalEpoch & NL
                                            TextBox1.SelectedText = "Input RA  = " & RAhours & NL
                                            TextBox1.SelectedText = "Input DEC = " & DECdegs & NL
                                        End Sub))
        End If

        Dim i As Double
        Dim f As Double
        Dim decOut As Double
        Dim de As Double
        Dim deNew As Double
        Dim sign As String
        Dim minutes As Double
        Dim pi As Double
        Dim raOut As Double

        Dim ra As Double
        Dim raNew As Double
        Dim secs As Double
        Dim T As Double
        Dim T0 As Double

        ' T0 is the starting epoch's offset from J1950 and T is the span to FinalEpoch, on the
        ' same scale. With equal epochs T is 0 and the matrix is the identity, so the input comes
        ' back unchanged.
        T0 = (InitEpoch - J1950) / 36524.219878
        T = (FinalEpoch - InitEpoch) / 36524.219878

        Dim R1 As Double
        Dim x As Double

        Dim P11 As Double = 1.0 - ((29696 + 26 * T0) * T * T - 13 * T * T * T) * 1.0E-8
        Dim P21 As Double = ((2234941 + 1355 * T0) * T - 676 * T * T + 221 * T * T * T) * 1.0E-8
        Dim P31 As Double = ((971690 - 414 * T0) * T + 207 * T * T + 96 * T * T * T) * 1.0E-8

        Dim R2 As Double
        Dim y As Double

        Dim P12 As Double = -P21
        Dim P22 As Double = 1.0 - ((24975 + 30 * T0) * T * T - 15 * T * T * T) * 1.0E-8
        Dim P32 As Double = -((10858 + 2 * T0) * T * T) * 1.0E-8

        Dim R3 As Double
        Dim z As Double

        Dim P13 As Double = -P31
        Dim P23 As Double = P32
        Dim P33 As Double = 1.0 - (4721 - 4 * T0) * T * T * 1.0E-8

        pi = 4 * Math.Atan(1)

        ' RA is turned into radians at 15 degrees per hour.
        ra = 15.0 * pi / 180.0 * RAhours
        de = pi / 180.0 * DECdegs

        ' For example, RA 0 h and DEC 0 give the vector (1, 0, 0).
        x = Math.Cos(de) * Math.Cos(ra)
        y = Math.Cos(de) * Math.Sin(ra)
        z = Math.Sin(de)

        R1 = P11 * x + P12 * y + P13 * z
        R2 = P21 * x + P22 * y + P23 * z
        R3 = P31 * x + P32 * y + P33 * z

        ' Atan alone gives only -90 to 90 degrees, so the two tests put raNew in 0 to 2π. R1 = -1
        ' and R2 = -1 give 45 + 180 = 225 degrees, while R1 = 1 and R2 = -1 give -45 + 360 = 315.
        raNew = Math.Atan(R2 / R1)

        If R1 < 0.0 Then
            raNew = raNew + pi
        End If

        If R2 < 0.0 And R1 > 0.0 Then
            raNew = raNew + 2.0 * pi
        End If

        ' Arcsine of R3, written with Atan.
        deNew = Math.Atan(R3 / Math.Sqrt(1.0 - R3 * R3))

        raOut = 180.0 / pi * raNew

        raOut = raOut / 15.0

        ' Takes whole hours first, then whole minutes from the fraction times 60.
        f = Math.Abs(raOut)
        i = Int(f)
        f = (f - i) * 60

        minutes = Int(f)
        ' Seconds are rounded as they are shown, tenths for the long form, and 60 carries on.
        secs = Math.Round((f - minutes) * 60, If(InRaLen > 12, 1, 0), MidpointRounding.AwayFromZero)
        ' Example: 23 h 59 min with seconds rounding to 60 becomes 00:00:00, with Mod 24 wrapping
        ' the hour.
        If secs >= 60 Then
            secs = secs - 60
            minutes = minutes + 1
        End If
        If minutes >= 60 Then
            minutes = minutes - 60
            i = (i + 1) Mod 24
        End If

        NewRaH = Format(i, "00")
        NewRaM = Format(minutes, "00")
        ' Long-form RA (InRaLen over 12) gets one decimal, matching the ':Sr HH:MM:SS.S' it
        ' replaces.
        If InRaLen > 12 Then
            NewRaS = Format(secs, "00.0")
        Else
            NewRaS = Format(secs, "00")
        End If

        ' DEC is formatted from its magnitude with the sign added separately, so -0.5 degrees
        ' becomes '-00', '30', '00'.
        decOut = 180.0 / pi * deNew

        f = Math.Abs(decOut)
        i = Int(f)
        f = (f - i) * 60.0

        minutes = Int(f)
        ' Seconds are rounded as they are shown, and 60 carries into the minutes and degrees.
        secs = Math.Round((f - minutes) * 60, MidpointRounding.AwayFromZero)
        If secs >= 60 Then
            secs = secs - 60
            minutes = minutes + 1
        End If
        If minutes >= 60 Then
            minutes = minutes - 60
            i = i + 1
        End If
        sign = "+"
        If decOut < 0.0 Then
            sign = "-"
        End If
        NewDecD = sign & Format(i, "00")
        NewDecM = Format(minutes, "00")
        NewDecS = Format(secs, "00")

        Return 1
    End Function

    ''' <summary>
    ''' Example: 5 h 30 min 36 s gives 5 + 0.5 + 0.01 = 5.51 hours.
    ''' </summary>
    Public Function RAtoHours(ByVal RaH As Integer, ByVal RaM As Integer, ByVal RaS As Single)
        RAtoHours = RaH + (RaM / 60.0) + (RaS / 3600)
    End Function


    ''' <summary>
    ''' Splits signed degrees into the Deg, M and S fields. DegSign carries the sign only when Deg
    ''' cannot: '+' for zero or more, '-' between -1 and 0 where Deg is 0, and empty from -1 down
    ''' since Deg is already negative. Example: -0.5 gives Deg 0, sign '-', M 30 and S 0.
    ''' </summary>
    Private Sub DegToDMS(ByVal D As Double)

        Deg = Fix(D)

        If D >= 0.0 Then DegSign = "+"

        If D < 0.0 And D > -1.0 Then DegSign = "-"

        If D <= -1.0 Then DegSign = ""

        M = ((D - Deg) * 60)
        M = Fix(M)
        S = ((D - Deg) * 3600.0) - M * 60
        M = System.Math.Abs(M)
        SS = (D - Deg - M * 60 - S * 3600)

        S = System.Math.Abs(S)

        If S > 59.0 Then S = 59.0

    End Sub


    ''' <summary>
    ''' Julian date of a calendar date, where D may carry a fraction of a day. January and February
    ''' count as months 13 and 14 of the year before, and B applies the Gregorian century rule.
    ''' Example: 2000-01-01.5 gives Y 1999, M 13, A 19 and B -13, then 2452653 + 428 + 1.5 - 13 -
    ''' 1524.5 = 2451545.0.
    ''' </summary>
    Private Function JDate(ByVal Y As Integer, ByVal M As Integer, ByVal D As Single)
        Dim A As Double
        Dim B As Double

        If M <= 2 Then
            Y = Y - 1
            M = M + 12
        End If

        A = Fix(Y / 100.0)
        B = 2.0 - A + Fix(A / 4.0)

        JDate = (Fix(365.25 * (Y + 4716)) + Fix(30.6001 * (M + 1))) + D + B - 1524.5
    End Function

    ''' <summary>
    ''' Another day count from a calendar date that also moves January and February to months 13 and
    ''' 14 of the year before.
    ''' </summary>
    Private Function JDate2(ByVal Y As Integer, ByVal M As Integer, ByVal D As Single)
        If M < 3 Then
            M = M + 12
            Y = Y - 1
        End If

        JDate2 = D + (153 * M - 457) / 5.0 + 365 * Y + Y / 4.0 - Y / 100.0 + Y / 400.0 + 1721119.0
    End Function

    ''' <summary>
    ''' GroupBox3 and GroupBox4 are disabled whenever epoch conversion is on, and FindCommand then
    ''' skips the offset arithmetic.
    ''' </summary>
    Private Sub CheckBoxEpoch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEpoch.CheckedChanged
        If CheckBoxEpoch.Checked = True Then
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
        Else
            GroupBox3.Enabled = True
            GroupBox4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Puts zeros in the digit positions FindCommand reads, so the relayed coordinates are shifted
    ''' by nothing.
    ''' </summary>
    Private Sub ButtonResetAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetAdj.Click
        RAadjust.Text = "0000000"
        DECadjust.Text = "000000"
    End Sub
End Class

Imports System.Globalization
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its start command does, My.Application.Run on one STA thread with its
''' message loop, and the instrument stand-in (stubs/Instrument) behind a pty linked as COM15, which
''' it stops when the test run ends. Tests act on the program's own forms through Run and wait for
''' its timers with WaitFor.
''' </summary>
Module Program
    Private anchor As Control
    Private socat As Process
    ''' <summary>The default instance of Form1, the main window.</summary>
    Public Main As Form1

    Sub New()
        ' The program's thread sets a local of its own: it may not touch this module's fields while
        ' this constructor runs.
        Dim ready As New ManualResetEventSlim, control As Control = Nothing
        Dim gui As New Thread(Sub()
                                  control = New Control
                                  control.CreateControl()
                                  ready.Set()
                                  My.Application.Run(New String() {})
                              End Sub)
        gui.SetApartmentState(ApartmentState.STA)
        gui.IsBackground = True
        gui.Start()
        ready.Wait()
        anchor = control
        WaitFor(Function() Application.OpenForms.OfType(Of Form1).Any(Function(f) f.Visible))
        Main = Run(Function() My.Forms.Form1)
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() StopInstrument()
    End Sub

    Function Run(Of T)(f As Func(Of T)) As T
        Return CType(anchor.Invoke(f), T)
    End Function

    Sub Run(action As Action)
        anchor.Invoke(action)
    End Sub

    Sub WaitFor(condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(20)
        While Not Run(condition)
            If Now > deadline Then Throw New TimeoutException("the program did not get there")
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Clicks the button on the program's thread and answers the modal window it opens: a message
    ''' box is closed and its text returned; the save dialog is given fileName and saved.
    ''' </summary>
    Function Answer(button As Button, Optional fileName As String = Nothing) As String
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim click As IAsyncResult = anchor.BeginInvoke(New Action(AddressOf button.PerformClick))
        WaitFor(Function() Application.OpenForms.OfType(Of Form).Any(Function(f) f.Modal))
        Answer = Run(Function()
                       Dim modal As Form = Application.OpenForms.OfType(Of Form).First(Function(f) f.Modal)
                       If fileName Is Nothing Then
                           modal.Close()
                           Return CStr(modal.GetType().GetField("msgbox_text", flags).GetValue(modal))
                       End If
                       Dim dialog As Object = Main.SaveFileDialog1
                       CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = fileName
                       CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                       Return fileName
                   End Function)
        anchor.EndInvoke(click)
    End Function

    ''' <summary>
    ''' File > New Experment: Dialog1 given thickness, diameter and the type's button (1 Voltage,
    ''' 2 Temp, 3 None), then OK.
    ''' </summary>
    Sub NewExperiment(thickness As String, diameter As String, type As Integer)
        Run(Sub()
                Main.NewExpermentToolStripMenuItem.PerformClick()
                Dim dialog As Dialog1 = Application.OpenForms.OfType(Of Dialog1).Single()
                dialog.TextBox1.Text = thickness
                dialog.TextBox2.Text = diameter
                CType(dialog.GroupBox1.Controls("RadioButton" & type), RadioButton).Checked = True
                dialog.OK_Button.PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Capture, twice: a capture goes on from where the timer's count stood, so only the second is
    ''' sure to hold a loop of the stand-in now connected alone.
    ''' </summary>
    Sub Capture()
        For i As Integer = 1 To 2
            Run(Sub() Main.Button6.PerformClick())
            WaitFor(Function() Main.Label1.Text = "--DONE--")
        Next
    End Sub

    ''' <summary>New Experiment of that type, Connect, Capture, Calibrate and Record.</summary>
    Sub Record(type As Integer, ParamArray settings As Double())
        NewExperiment("0.16", "1.05", type)
        Connect(settings)
        Capture()
        Run(Sub()
                Main.Button12.PerformClick()
                Main.Button7.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Refresh: empties the results table.</summary>
    Sub Refresh()
        Run(Sub() Main.Button10.PerformClick())
    End Sub

    ''' <summary>The values of row i of the results table.</summary>
    Function Row(i As Integer) As Object()
        Return Run(Function() Enumerable.Range(0, 5).Select(Function(c) Main.DataGridView2(c, i).Value).ToArray())
    End Function

    ''' <summary>OFFLINE, then Reconnect.</summary>
    Sub Connect(ParamArray settings As Double())
        Run(Sub() Main.Button3.PerformClick())
        Reconnect(settings)
    End Sub

    ''' <summary>
    ''' Disconnects, starts the stand-in with these settings (see stubs/Instrument/Instrument.vb)
    ''' and connects with the default port name.
    ''' </summary>
    Sub Reconnect(ParamArray settings As Double())
        Run(Sub() Main.Button2.PerformClick())
        StopInstrument()
        Dim command As String = "mono " & Environment.GetEnvironmentVariable("INSTRUMENT_EXE") & " " &
            String.Join(" ", settings.Select(Function(s) s.ToString(CultureInfo.InvariantCulture)))
        socat = Process.Start("socat", "pty,raw,echo=0,link=COM15 EXEC:""" & command & """")
        WaitFor(Function() File.Exists("COM15"))
        Run(Sub() Main.Button1.PerformClick())
    End Sub

    Private Sub StopInstrument()
        If socat IsNot Nothing AndAlso Not socat.HasExited Then socat.Kill()
        If socat IsNot Nothing Then socat.WaitForExit()
        File.Delete("COM15")
    End Sub
End Module

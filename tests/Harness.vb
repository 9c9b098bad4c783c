Imports System.Reflection

''' <summary>
''' Runs the program's own main window (the default instance Form1, as My.Application starts it)
''' and answers the modal windows it opens, through a Forms timer on the test thread.
''' </summary>
Public Module Harness

    Public ReadOnly Property Main As ElveRix.Form1
        Get
            Return Global.ElveRix.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>The texts of the message boxes answered since the last Clear.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' Runs work while every modal window that opens is passed to handler, which closes it; a
    ''' window handler leaves open is answered by Answer (OK).
    ''' </summary>
    Public Sub WithDialogs(ByVal work As Action, Optional ByVal handler As Func(Of Form, Boolean) = Nothing)
        Dim failures As New List(Of Exception)
        Dim t As Timer = Answering(handler, New HashSet(Of Form), failures)
        Try
            work()
            Application.DoEvents()
        Finally
            t.Dispose()
        End Try
        If failures.Count > 0 Then Throw New Exception("answering a dialog", failures(0))
    End Sub

    ''' <summary>
    ''' A timer that answers the newest modal window not in busy. A Forms timer does not tick
    ''' again while its Tick runs, so each answer runs with a timer of its own beside it for the
    ''' windows it opens in turn (a message box).
    ''' </summary>
    Private Function Answering(ByVal handler As Func(Of Form, Boolean), ByVal busy As HashSet(Of Form), ByVal failures As List(Of Exception)) As Timer
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o IsNot Nothing AndAlso o.Modal AndAlso o.Visible AndAlso Not busy.Contains(o))
                               If f Is Nothing Then Return
                               busy.Add(f)
                               Dim inner As Timer = Answering(handler, busy, failures)
                               Try
                                   If handler Is Nothing OrElse Not handler(f) Then Answer(f)
                               Catch ex As Exception
                                   failures.Add(ex)
                                   f.DialogResult = DialogResult.Cancel
                               Finally
                                   inner.Dispose()
                                   busy.Remove(f)
                               End Try
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' The default answer: the model choice takes the first model, a message box is noted and
    ''' answered OK.
    ''' </summary>
    Public Sub Answer(ByVal f As Form)
        If TypeOf f Is ElveRix.Form14 Then
            CType(f, ElveRix.Form14).Button1.PerformClick()
            Return
        End If
        If f.GetType().Name.Contains("MessageBox") Then Messages.Add(MessageText(f))
        f.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>The text a message box shows.</summary>
    Public Function MessageText(ByVal f As Form) As String
        For Each fi As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
            If fi.FieldType Is GetType(String) AndAlso fi.Name.Contains("text") Then Return CStr(fi.GetValue(f))
        Next
        Return f.Text
    End Function

    ''' <summary>Fills a file dialog's name box with path and presses its Open/Save button.</summary>
    Public Function FileDialogAnswer(ByVal path As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim all As List(Of Control) = AllControls(f)
                   Dim box As ComboBox = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If box Is Nothing Then Return False
                   box.Text = path
                   all.OfType(Of Button)().First(Function(b) b.Text.Contains("Open") OrElse b.Text.Contains("Save")).PerformClick()
                   Return True
               End Function
    End Function

    Private Function AllControls(ByVal c As Control) As List(Of Control)
        Dim list As New List(Of Control)
        For Each child As Control In c.Controls
            list.Add(child)
            list.AddRange(AllControls(child))
        Next
        Return list
    End Function

    Private started As Boolean

    ''' <summary>
    ''' Shows the main window once (its Load asks for the model), then starts each test
    ''' disconnected, on a new, saved map of the fuel adjustment type.
    ''' </summary>
    Public Function Start() As ElveRix.Form1
        If Not started Then
            started = True
            WithDialogs(Sub() Main.Show())
        End If
        If Main.ConnectToolStripMenuItem.Checked Then Main.DisconnectToolStripMenuItem.PerformClick()
        WithDialogs(Sub()
                        Main.adjtableSaveFlag = True
                        If Main.datatype <> 0 Then Main.FuelAdjMAPToolStripMenuItem.PerformClick() Else Main.NewNToolStripMenuItem.PerformClick()
                    End Sub)
        Main.accelpumpSaveFlag = True
        Messages.Clear()
        Return Main
    End Function

    ''' <summary>Raises a mouse event on a control as the user's mouse would.</summary>
    Public Sub Mouse(ByVal c As Control, ByVal kind As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod("OnMouse" & kind, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>
    ''' A click on a row header (col -1), a column header (row -1) or the top-left header of the
    ''' map table, as the mouse gives it to the grid.
    ''' </summary>
    Public Sub HeaderClick(ByVal col As Integer, ByVal row As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Dim dgv As DataGridView = Main.adjtableform.DataGridViewUserControl1
        Dim r As Rectangle = dgv.GetCellDisplayRectangle(col, row, False)
        For Each kind As String In {"Down", "Up", "Click"}
            Mouse(dgv, kind, button, r.X + r.Width \ 2, r.Y + r.Height \ 2)
        Next
    End Sub

    ''' <summary>
    ''' Types text into a cell of the map table (none: leaves it as it is) and commits it, as
    ''' Enter does.
    ''' </summary>
    Public Sub TypeInto(ByVal col As Integer, ByVal row As Integer, ByVal text As String)
        Dim dgv As DataGridView = Main.adjtableform.DataGridViewUserControl1
        dgv.CurrentCell = dgv(col, row)
        dgv.BeginEdit(True)
        If text IsNot Nothing Then dgv.EditingControl.Text = text
        dgv.EndEdit()
    End Sub

    ''' <summary>A private field of the program's object, for a pixel position it caches.</summary>
    Public Function Field(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o)
    End Function

    ''' <summary>
    ''' The unit stand-in (stubs/ecu) on its own ports folder, which COMPORTS names for the
    ''' program's port search and port opening; Dispose stops it.
    ''' </summary>
    Public Class Unit
        Implements IDisposable

        Public ReadOnly Process As Process

        Public Sub New(ByVal ParamArray args As String())
            Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Environment.SetEnvironmentVariable("COMPORTS", folder)
            Dim exe As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Unit).Assembly.Location), "EcuStandIn.exe")
            Dim info As New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args.Select(Function(a) """" & a & """")))
            info.UseShellExecute = False
            info.RedirectStandardInput = True
            info.RedirectStandardOutput = True
            Process = Process.Start(info)
            ' The stand-in says where it is once its link stands.
            Process.StandardOutput.ReadLine()
        End Sub

        ''' <summary>A line on the stand-in's standard input ("rpm N", "tps N").</summary>
        Public Sub Send(ByVal line As String)
            Process.StandardInput.WriteLine(line)
            Process.StandardInput.Flush()
            Threading.Thread.Sleep(100)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not Process.HasExited Then Process.Kill()
            Process.WaitForExit()
        End Sub
    End Class

    ''' <summary>
    ''' ECU &gt; Connect, choosing port com after a new port search (twice: Connect is clicked again
    ''' once the first click pumps messages); a failed attempt's message is answered and the connect
    ''' window closed. True when the program is connected.
    ''' </summary>
    Public Function Connect(ByVal com As String, Optional ByVal twice As Boolean = False) As Boolean
        Dim tried As Boolean = False
        WithDialogs(Sub() Main.ConnectToolStripMenuItem.PerformClick(),
                    Function(d)
                        Dim c As ElveRix.Form4 = TryCast(d, ElveRix.Form4)
                        If c Is Nothing Then Return False
                        If tried Then
                            c.Close()
                            Return True
                        End If
                        tried = True
                        c.Button1.PerformClick()
                        c.ComboBox1.SelectedItem = c.ComboBox1.Items.Cast(Of String)().First(Function(s) s.EndsWith("(" & com & ")"))
                        If twice Then c.BeginInvoke(New MethodInvoker(AddressOf c.ConnectButton.PerformClick))
                        c.ConnectButton.PerformClick()
                        Return True
                    End Function)
        Return Main.ConnectToolStripMenuItem.Checked
    End Function

End Module

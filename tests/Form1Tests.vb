' The program's jobs, each through Form1 as the program makes and shows it. Run under
' Xvfb; the Download test needs the stand-in browser engine, which the project reference copies
' beside the tests.
Public Class Form1Tests
    Implements System.IDisposable

    Private ReadOnly form As Form1

    Public Sub New()
        ' Set before Form1 is constructed, so that Mono picks the webkit browser engine when it
        ' builds the form's WebBrowser control.
        System.Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        form = New Form1()
        ' Each test gets a fresh shown Form1, since xUnit builds a new instance of this class per
        ' test and disposes it afterwards.
        form.Show()
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the message loop so the form's timers and queued events fire, until condition holds or
    ''' ten seconds pass; it returns either way, so callers assert the condition again afterwards.
    ''' </summary>
    Private Shared Sub PumpUntil(ByVal condition As System.Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(10)
        Do Until condition() OrElse Date.Now > deadline
            Application.DoEvents()
            ' The short sleep keeps the wait from spinning a core between rounds of events.
            System.Threading.Thread.Sleep(5)
        Loop
    End Sub

    ' Runs action, which opens a modal form, and returns that form (the visible one that isn't a
    ' Form1) after handing it to act and closing it. Asserts come after: none runs in a modal loop.
    Private Shared Function WithModal(ByVal action As System.Action, Optional ByVal act As System.Action(Of Form) = Nothing) As Form
        ' Stays Nothing if no modal form appears before action returns, so the caller's asserts
        ' then fail on it.
        Dim seen As Form = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' Runs every 50 ms inside the modal loop; Form1 instances are
                                   ' skipped, and the last visible other form is taken as the
                                   ' modal one.
                                   seen = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(open) TypeOf open IsNot Form1 AndAlso open.Visible)
                                   If seen Is Nothing Then Return
                                   ' Stopped before act runs, so a later tick cannot pick up the
                                   ' same form again.
                                   timer.Stop()
                                   If act IsNot Nothing Then act(seen)
                                   ' act may already have closed the form, as Dialog1's buttons
                                   ' do; a second Close is then skipped.
                                   If seen.Visible Then seen.Close()
                               End Sub
        timer.Start()
        ' Blocks until the modal form closes, which only the tick above brings about.
        action()
        timer.Dispose()
        Return seen
    End Function

    <Fact>
    Public Sub StartShowsAlarmClockAndClosingEndsTheProgram()
        Dim shown As Form1 = Nothing
        Dim seen As String() = Nothing
        Dim deadline As Date = Date.Now.AddSeconds(10)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   shown = Application.OpenForms.OfType(Of Form1)().LastOrDefault(Function(open) open IsNot form)
                                   ' Waits until the program's own Form1 shows something other
                                   ' than "N/A" as its size; after ten seconds it records nothing
                                   ' and closes the forms anyway, so the test fails on seen
                                   ' instead of hanging.
                                   If shown IsNot Nothing AndAlso shown.Label4.Text <> "N/A" Then
                                       seen = {shown.Text, shown.ComboBox1.SelectedItem, shown.TextBox1.Text, shown.Label4.Text, shown.Label5.Text}
                                   ElseIf Date.Now < deadline Then
                                       Return
                                   End If
                                   timer.Stop()
                                   ' Copied with ToArray because closing a form removes it from
                                   ' OpenForms during the loop.
                                   For Each open As Form In Application.OpenForms.Cast(Of Form)().Where(Function(other) other IsNot form).ToArray()
                                       open.Close()
                                   Next
                               End Sub
        timer.Start()
        ' The entry point runs its own message loop and returns only once its forms close, which
        ' the tick does.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        timer.Dispose()
        Assert.NotNull(seen)
        Assert.True(shown.IsDisposed)
        ' Compares title, selected product, id and size; the info text is long and is checked by
        ' its start only.
        Assert.Equal({"Brabefen Marketplace", "Brabefen Alarm Clock", "0009812758", "231.4 KB"}, seen.Take(4))
        Assert.StartsWith("An easy to use, nice alarm clock", seen(4))
    End Sub

    <Fact>
    Public Sub ChoosingAProductShowsItsIdAndAfterTimer1ItsSizeAndInfo()
        form.ComboBox1.SelectedItem = "Brabefen Word"
        Assert.Equal("0009772495", form.TextBox1.Text)
        ' The id changes as soon as the product is selected, but size and info need pumped events
        ' before they appear.
        PumpUntil(Function() form.Label4.Text = "897.5 KB")
        Assert.Equal("897.5 KB", form.Label4.Text)
        Assert.StartsWith("A very stylish word processor", form.Label5.Text)

        ' Exchange's size is set among the info lines, and nothing resets the labels.
        form.ComboBox1.SelectedItem = "Brabefen Exchange (Coming Soon!)"
        Assert.Equal("0009552184", form.TextBox1.Text)
        PumpUntil(Function() form.Label4.Text = "N/A")
        Assert.Equal("N/A", form.Label4.Text)
        Assert.StartsWith("Will allow you to buy or download", form.Label5.Text)
    End Sub

    <Fact>
    Public Sub DownloadHandsTheProductsAddressToTheBrowserOrShowsWhyNot()
        Dim addresses As New System.Collections.Generic.List(Of String)
        AddHandler form.WebBrowser1.Navigating, Sub(sender, e)
                                                    addresses.Add(e.Url.ToString())
                                                    ' Cancelling stops the engine from fetching
                                                    ' anything, so the test only records which address
                                                    ' was handed over.
                                                    e.Cancel = True
                                                End Sub
        form.ComboBox1.SelectedItem = "Brabefen Word"
        form.Button1.PerformClick()
        Assert.Equal({"http://downloads.example/files/Brabefen_Word.zip"}, addresses)

        For Each product As String() In {New String() {"Brabefen Exchange (Coming Soon!)", "You cannot download this yet."},
                                         New String() {"Brabefen Marketplace", "You cannot download a product you already have."}}
            form.ComboBox1.SelectedItem = product(0)
            ' These products open a message box instead of navigating; its text is read through
            ' reflection from the box's non-public msgbox_text field.
            Dim box As Form = WithModal(AddressOf form.Button1.PerformClick)
            Assert.Equal(product(1), box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
        Next
        ' Still the one address from Word, so neither message-box product navigated.
        Assert.Single(addresses)
    End Sub

    <Fact>
    Public Sub UpdateShowsOnlyForMarketplaceAndOpensDialog1()
        form.ComboBox1.SelectedItem = "Brabefen Marketplace"
        PumpUntil(Function() form.Button2.Visible)
        Assert.True(form.Button2.Visible)

        For Each result As DialogResult In {DialogResult.OK, DialogResult.Cancel}
            Dim dialog As Form = WithModal(AddressOf form.Button2.PerformClick,
                                           Sub(open) DirectCast(open.Controls.Find(If(result = DialogResult.OK, "OK_Button", "Cancel_Button"), True)(0), Button).PerformClick())
            Assert.IsType(Of Dialog1)(dialog)
            Assert.Equal("Update", dialog.Text)
            Assert.Equal(result, dialog.DialogResult)
            ' Closing hides the dialog, but its DialogResult stays readable afterwards.
            Assert.False(dialog.Visible)
        Next

        form.ComboBox1.SelectedItem = "Brabefen Web"
        ' Choosing any other product hides Button2 again once events are pumped.
        PumpUntil(Function() Not form.Button2.Visible)
        Assert.False(form.Button2.Visible)
    End Sub
End Class

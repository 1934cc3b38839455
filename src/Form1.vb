Option Explicit On
Public Class Form1

    ''' <summary>
    ''' Each If is tested on its own rather than chained with ElseIf. Because the compared strings
    ''' all differ, at most one branch fires per click, and a selection matching none of them does
    ''' nothing. The text must equal the combo box item exactly, so renaming an item in the designer
    ''' needs the same change here and in every other handler that compares it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.SelectedItem = "Brabefen Web" Then
            ' Navigating the embedded WebBrowser to a .zip address hands the file to the control's
            ' download handling rather than displaying a page.
            WebBrowser1.Navigate("http://www.downloads.example/files/Brabefen_Web_Browser.zip")
        End If

        If ComboBox1.SelectedItem = "Brabefen Control Panel (Deluxe Edition)" Then
            WebBrowser1.Navigate("http://www.downloads.example/media/XCPDE.zip")
        End If

        If ComboBox1.SelectedItem = "Brabefen Word Processor Deluxe" Then
            WebBrowser1.Navigate("http://dw.com.com/redir?pid=10634306&merid=6290609&mfgid=6290609&ltype=dl_dlnow&lop=btn&edId=3&siteId=4&oId=3120-2079_4-10634306&ontId=2079_4&destUrl=http://www.download.com%2F3001-2079_4-10634306.html")
        End If

        If ComboBox1.SelectedItem = "Brabefen Control Panel" Then
            WebBrowser1.Navigate("http://downloads.example/files/Brabefen_Control_Panel_2.zip")
        End If

        If ComboBox1.SelectedItem = "Brabefen Alarm Clock" Then
            WebBrowser1.Navigate("http://www.downloads.example/files/Brabefen_Alarm_Clock.zip")
        End If

        If ComboBox1.SelectedItem = "Brabefen Word" Then
            WebBrowser1.Navigate("http://downloads.example/files/Brabefen_Word.zip")
        End If

        ' These two items have no archive, so they show a message box instead of navigating.
        If ComboBox1.SelectedItem = "Brabefen Exchange (Coming Soon!)" Then
            MessageBox.Show("You cannot download this yet.")
        End If

        If ComboBox1.SelectedItem = "Brabefen Marketplace" Then
            MessageBox.Show("You cannot download a product you already have.")
        End If
    End Sub

    ''' <summary>
    ''' Runs on every Timer1 tick, so Label4 and Label5 catch up with the selection within one
    ''' interval rather than on the change itself. When no branch matches, both labels keep the text
    ''' from the last match.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        'Sizes
        If ComboBox1.SelectedItem = "Brabefen Alarm Clock" Then
            Label4.Text = "231.4 KB"
        End If

        If ComboBox1.SelectedItem = "Brabefen Web" Then
            Label4.Text = "250.3 KB"
        End If

        If ComboBox1.SelectedItem = "Brabefen Word Processor Deluxe" Then
            Label4.Text = "229.2 KB"
        End If

        If ComboBox1.SelectedItem = "Brabefen Control Panel (Deluxe Edition)" Then
            Label4.Text = "237 KB"
        End If

        If ComboBox1.SelectedItem = "Brabefen Control Panel" Then
            Label4.Text = "409.5 KB"
        End If

        If ComboBox1.SelectedItem = "Brabefen Marketplace" Then
            Label4.Text = "N/A"
        End If

        If ComboBox1.SelectedItem = "Brabefen Word" Then
            Label4.Text = "897.5 KB"
        End If

        'Info
        If ComboBox1.SelectedItem = "Brabefen Marketplace" Then
            Label5.Text = "Allows you to look at information of Brabefen products and download them onto your computer. In future updates of this product you will be able to search for Brabefen products by ID Number or name."
        End If

        If ComboBox1.SelectedItem = "Brabefen Word Processor Deluxe" Then
            Label5.Text = "Brabefen's first product, a fairly useful word processor, however the controls are limited and it may have some problems."
        End If

        If ComboBox1.SelectedItem = "Brabefen Control Panel" Then
            Label5.Text = "Displays information about your computer. Also features a document browser."
        End If

        If ComboBox1.SelectedItem = "Brabefen Control Panel (Deluxe Edition)" Then
            Label5.Text = "Displays information about your computer and has some controls for your computer. Also features a document browser."
        End If

        ' The size for this item is set here among the descriptions rather than with the other
        ' sizes above. The order is harmless because only this branch writes Label4 for this item.
        If ComboBox1.SelectedItem = "Brabefen Exchange (Coming Soon!)" Then
            Label4.Text = "N/A"
        End If

        If ComboBox1.SelectedItem = "Brabefen Exchange (Coming Soon!)" Then
            Label5.Text = "Will allow you to buy or download Brabefen products and chat with other Brabefen product users about Brabefen products."
        End If

        If ComboBox1.SelectedItem = "Brabefen Word" Then
            Label5.Text = "A very stylish word processor with many controls and font options, easy to use and fun to use."
        End If

        If ComboBox1.SelectedItem = "Brabefen Alarm Clock" Then
            Label5.Text = "An easy to use, nice alarm clock that displays a message at a certain time and can play a specified sound file at a certain time."
        End If

        If ComboBox1.SelectedItem = "Brabefen Web" Then
            Label5.Text = "A nice web browser with a favorites bar, however this is not a default web browser; it should be used for secondary use. We are experiencing some problems with this application; if you experience an error message box then press the continue button."
        End If
    End Sub

    ''' <summary>
    ''' Fires as soon as the selection changes, so the ID box updates immediately, unlike the labels
    ''' that wait for Timer1. The IDs are assigned as text, so their leading zeros are kept.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedItem = "Brabefen Marketplace" Then
            TextBox1.Text = "0009518386"
        End If

        If ComboBox1.SelectedItem = "Brabefen Word Processor Deluxe" Then
            TextBox1.Text = "8817342017"
        End If

        If ComboBox1.SelectedItem = "Brabefen Control Panel" Then
            TextBox1.Text = "0008164075"
        End If

        If ComboBox1.SelectedItem = "Brabefen Control Panel (Deluxe Edition)" Then
            TextBox1.Text = "0009271763"
        End If

        If ComboBox1.SelectedItem = "Brabefen Exchange (Coming Soon!)" Then
            TextBox1.Text = "0009552184"
        End If

        If ComboBox1.SelectedItem = "Brabefen Word" Then
            TextBox1.Text = "0009772495"
        End If

        If ComboBox1.SelectedItem = "Brabefen Alarm Clock" Then
            TextBox1.Text = "0009812758"
        End If

        If ComboBox1.SelectedItem = "Brabefen Web" Then
            TextBox1.Text = "0001664295"
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigning SelectedItem a string that is in the list changes the selected index and
        ' raises SelectedIndexChanged, which fills TextBox1 before the form is shown. If the
        ' string were not among the items, the selection would stay unchanged and the ID box
        ' empty.
        ComboBox1.SelectedItem = "Brabefen Alarm Clock"
    End Sub

    ''' <summary>
    ''' Dialog1 opens modally and blocks this form until it closes, and only for the Marketplace
    ''' item. Timer2 also hides this button whenever any other item is selected.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ComboBox1.SelectedItem = "Brabefen Marketplace" Then
            Dialog1.ShowDialog()
        End If

    End Sub

    Private Sub Timer2_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs)
        If ComboBox1.SelectedItem = "Brabefen Alarm Clock" Or "Brabefen Web" Or "Brabefen Word Processor Deluxe" Or "Brabefen Word" Or "Brabefen Control Panel (Deluxe Edition)" Or "Brabefen Control Panel" Then
            Button1.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The two tests are complements, so each tick sets Button2.Visible one way: shown while
    ''' Marketplace is selected, hidden for any other matching item.
    ''' </summary>
    Private Sub Timer2_Elapsed_1(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer2.Elapsed
        If ComboBox1.SelectedItem = "Brabefen Marketplace" Then
            Button2.Visible = True
        End If

        If Not ComboBox1.SelectedItem = "Brabefen Marketplace" Then
            Button2.Visible = False
        End If

    End Sub
End Class

Imports System.Reflection
Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs of the Conversion form, driven as a user drives them: units chosen, a value typed, a
''' button clicked, and the boxes and the status bar read.
''' </summary>
Public Class ConversionTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets its own form,
    ''' and Dispose releases it when the test ends. Parallel runs are switched off for the assembly
    ''' because the tests share Application.OpenForms and the clipboard.
    ''' </summary>
    Private ReadOnly form As New Conversion()

    Public Sub New()
        ' Showing the form puts it in Application.OpenForms, where the Click timer and the startup
        ' test look for open windows.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' The type is set first. As ChoosingATypeRefillsTheUnitsAndClears shows, choosing a type
    ''' refills both unit lists and resets them to "Select...", which would undo any units chosen
    ''' before it.
    ''' </summary>
    Private Sub Choose(type As String, english As String, metric As String)
        form.TypeBox.SelectedItem = type
        form.EnglishBox.SelectedItem = english
        form.MetricBox.SelectedItem = metric
    End Sub

    ''' <summary>
    ''' Clicks the item. A modal window it opens is answered with its accept button, or closed, by a
    ''' timer, so no test hangs; that window is returned, or Nothing.
    ''' </summary>
    Private Function Click(perform As Action) As Form
        ' Stays Nothing when perform opens no modal window, so Nothing means no dialog appeared.
        Dim opened As Form = Nothing
        ' A modal ShowDialog pumps messages on this same thread, so the timer's Tick still runs
        ' while perform is blocked inside the dialog. Disposing the timer at End Using stops it.
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    ' ToList takes a copy, because closing a form changes Application.OpenForms
                    ' while the loop walks it.
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If f.Modal Then
                            opened = f
                            If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            perform()
        End Using
        Return opened
    End Function

    ''' <summary>
    ''' Types both values, presses Calculate and returns the caption of any message box it raised,
    ''' such as "Input needed". It returns Nothing when the conversion ran without a dialog.
    ''' </summary>
    Private Function Calculate(english As String, metric As String) As String
        form.eBox.Text = english
        form.mBox.Text = metric
        Dim box As Form = Click(AddressOf form.calculateButton.PerformClick)
        Return If(box Is Nothing, Nothing, box.Text)
    End Function

    <Fact>
    Public Sub StartOpensTheWindowAndFileExitEndsTheProgram()
        ' Runs the program's real entry point with an empty argument array on a separate thread.
        ' The thread is set to STA, as Windows Forms requires, so the started window and its
        ' message loop are apart from the test's own form.
        Dim program As New Thread(Sub() GetType(Conversion).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}))
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        Dim started As Conversion = Nothing
        ' Polls up to 100 times at 100 ms, about ten seconds in all, for a Conversion window that
        ' is not the test's own. It waits until that window has a handle, since Invoke needs one.
        For i = 1 To 100
            started = Application.OpenForms.OfType(Of Conversion).FirstOrDefault(Function(f) f IsNot form)
            If started IsNot Nothing AndAlso started.IsHandleCreated Then Exit For
            Thread.Sleep(100)
        Next
        ' Reads the controls through Invoke because they belong to the program's thread. The
        ' expected text must match the form's strings character for character.
        Dim state As String = started.Invoke(Function() String.Join("|", started.Text, started.TypeBox.Text,
            started.EnglishBox.Text, started.MetricBox.Text, started.eBox.Text, started.mBox.Text,
            started.eCopy.Enabled, started.mCopy.Enabled, started.ToolStripStatusLabel1.Text))
        Assert.Equal("Metric Conversion|Temperature|Fahrenheit|Celsuis|||False|False|Waiting for input...", state)

        ' Clicking this menu item must end the message loop, so the program thread finishes within
        ' the ten seconds Join allows.
        started.Invoke(Sub() started.CloseToolStripMenuItem.PerformClick())
        Assert.True(program.Join(10000))
    End Sub

    <Fact>
    Public Sub ChoosingATypeRefillsTheUnitsAndClears()
        Choose("Distance", "Feet", "Meters")
        ' Converting first fills the boxes and enables the copy buttons, so the later asserts
        ' prove that changing the type cleared them.
        Calculate("3", "")
        form.TypeBox.SelectedItem = "Weight"
        Assert.Equal({"Select...", "Ounces", "Pounds", "Tons"}, form.EnglishBox.Items.Cast(Of String))
        Assert.Equal({"Select...", "Grams", "Kilograms", "Metric Tons"}, form.MetricBox.Items.Cast(Of String))
        Assert.Equal("Select...", form.EnglishBox.Text)
        Assert.Equal("Select...", form.MetricBox.Text)
        Assert.Equal("", form.eBox.Text & form.mBox.Text)
        Assert.Equal("Waiting for input...", form.ToolStripStatusLabel1.Text)
        Assert.False(form.eCopy.Enabled)
    End Sub

    <Fact>
    Public Sub EnglishToMetricFillsTheMetricBox()
        Choose("Distance", "Miles", "Kilometers")
        ' 1 mile gives 1.609344 kilometres with no dialog, and the status uses the singular
        ' "Mile".
        Assert.Null(Calculate("1", ""))
        Assert.Equal("1.609344", form.mBox.Text)
        Assert.Equal("1 Mile = 1.609344 Kilometers", form.ToolStripStatusLabel1.Text)
        Assert.True(form.eCopy.Enabled And form.mCopy.Enabled)
    End Sub

    <Fact>
    Public Sub MetricToEnglishFillsTheEnglishBox()
        Choose("Distance", "Feet", "Millimeters")
        ' 304.8 mm works back to exactly 1 foot, which is why the status says "Foot" rather than
        ' "Feet".
        Assert.Null(Calculate("", "304.8"))
        Assert.Equal("1", form.eBox.Text)
        Assert.Equal("304.8 Millimeters = 1 Foot", form.ToolStripStatusLabel1.Text)
    End Sub

    <Fact>
    Public Sub TemperatureConvertsBothWays()
        ' No Choose call is needed: the form starts on Temperature with Fahrenheit and Celsuis
        ' chosen, as the startup test shows. 212 °F gives 100, and 1 °C gives 1 × 9 / 5 + 32 =
        ' 33.8.
        Calculate("212", "")
        Assert.Equal("100", form.mBox.Text)
        Assert.Equal("212 degrees Fahrenheit = 100 degrees Celsuis", form.ToolStripStatusLabel1.Text)
        Calculate("", "1")
        Assert.Equal("33.8", form.eBox.Text)
        Assert.Equal("1 degree Celsuis = 33.8 degrees Fahrenheit", form.ToolStripStatusLabel1.Text)
    End Sub

    ''' <summary>
    ''' The rows cover a unit left at "Select...", no value, a value in both boxes, and a lone "."
    ''' in either box. Each one must raise its caption, leave the typed text untouched, keep the
    ''' waiting status and keep both copy buttons off.
    ''' </summary>
    <Theory>
    <InlineData("Select...", "Meters", "1", "", "Input needed")>
    <InlineData("Feet", "Select...", "1", "", "Input needed")>
    <InlineData("Feet", "Meters", "", "", "Input needed")>
    <InlineData("Feet", "Meters", "1", "1", "Too much input")>
    <InlineData("Feet", "Meters", ".", "", "Program Error")>
    <InlineData("Feet", "Meters", "", ".", "Program Error")>
    Public Sub BadInputShowsItsMessageAndConvertsNothing(english As String, metric As String, eValue As String, mValue As String, caption As String)
        Choose("Distance", english, metric)
        Assert.Equal(caption, Calculate(eValue, mValue))
        Assert.Equal(eValue & "|" & mValue, form.eBox.Text & "|" & form.mBox.Text)
        Assert.Equal("Waiting for input...", form.ToolStripStatusLabel1.Text)
        Assert.False(form.eCopy.Enabled Or form.mCopy.Enabled)
    End Sub

    <Fact>
    Public Sub TemperatureThatIsNoNumberShowsProgramError()
        ' The temperature path reports "." the same way the other types do.
        Assert.Equal("Program Error", Calculate(".", ""))
        Assert.Equal("", form.mBox.Text)
        Assert.False(form.eCopy.Enabled)
    End Sub

    <Fact>
    Public Sub KeyFilterTakesOnlyDigitsPointAndBackspace()
        ' OnKeyPress is protected, so it is called through reflection to raise KeyPress as typing
        ' would. Handled = True means the key is rejected, and ChrW(8) is Backspace.
        Dim onKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each box As TextBox In {form.eBox, form.mBox}
            For Each key As Char In "0123456789." & ChrW(8) & "a-, "
                Dim e As New KeyPressEventArgs(key)
                onKeyPress.Invoke(box, {e})
                ' Letters, minus, comma and space must be rejected, while digits, the point and
                ' Backspace pass.
                Assert.Equal(Not Char.IsDigit(key) And key <> "."c And key <> ChrW(8), e.Handled)
            Next
        Next
    End Sub

    <Fact>
    Public Sub CopyPutsEachValueOnTheClipboard()
        Choose("Weight", "Pounds", "Kilograms")
        Calculate("2", "")
        ' The copy buttons are pressed through Click so that any dialog they open is dismissed and
        ' cannot stall the test.
        Click(AddressOf form.eCopy.PerformClick)
        Assert.Equal("2", Clipboard.GetText())
        Click(AddressOf form.mCopy.PerformClick)
        Assert.Equal(form.mBox.Text, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub ClearResultsKeepsTheUnits()
        Choose("Liquid Measure", "Gallons", "Liters")
        Calculate("1", "")
        form.clearRButton.PerformClick()
        Assert.Equal("", form.eBox.Text & form.mBox.Text)
        Assert.Equal("Waiting for input...", form.ToolStripStatusLabel1.Text)
        Assert.False(form.eCopy.Enabled Or form.mCopy.Enabled)
        Assert.Equal("Gallons|Liters", form.EnglishBox.Text & "|" & form.MetricBox.Text)
    End Sub

    <Fact>
    Public Sub AboutOpensTheAboutBoxAndOKClosesIt()
        ' Runs twice to show the box opens again after OK closed it. Click returns the dialog
        ' after its accept button was pressed, so it is no longer visible.
        For i = 1 To 2
            Dim about As AboutBox1 = Click(AddressOf form.AboutToolStripMenuItem.PerformClick)
            Assert.Equal("Metric Conversion", about.TitleLabel.Text)
            ' My.Application.Info.Version reads the assembly version, so the label must match the
            ' version of the Conversion assembly.
            Assert.Equal("Version " & GetType(Conversion).Assembly.GetName().Version.ToString(), about.VersionLabel.Text)
            Assert.False(about.Visible)
        Next
    End Sub

    <Fact>
    Public Sub ConversionFunctionsArePublic()
        ' The expected values check by arithmetic: 1 × 63360 × 25.4 ÷ 1000000 = 1.609344, and
        ' 0.3048 × 1000 ÷ 25.4 ÷ 12 = 1. -40 is the point where both temperature scales meet.
        Assert.Equal(1.609344D, form.eConvert(1, 63360, 1000000, 25.4D))
        Assert.Equal(1D, form.mConvert(0.3048D, 1000, 12, 25.4D))
        Assert.Equal(0D, form.tempConvertF(32))
        Assert.Equal(-40D, form.tempConvertC(-40))
    End Sub

    ''' <summary>
    ''' Each row pins one unit's factor and its singular or plural word exactly, trailing zeros of
    ''' the decimal result included.
    ''' </summary>
    <Theory>
    <InlineData("Distance", "Inches", "Millimeters", "1", "1 Inch = 25.4 Millimeters")>
    <InlineData("Distance", "Yards", "Centimeters", "1", "1 Yard = 91.44 Centimeters")>
    <InlineData("Weight", "Ounces", "Grams", "2", "2 Ounces = 56.699046250 Grams")>
    <InlineData("Weight", "Tons", "Metric Tons", "1", "1 Ton = 0.907184740 Metric Tons")>
    <InlineData("Liquid Measure", "Ounces", "Milliliters", "2", "2 Ounces = 59.1470592 Milliliters")>
    <InlineData("Liquid Measure", "Cups", "Liters", "1", "1 Cup = 0.2365882368 Liters")>
    <InlineData("Liquid Measure", "Pints", "Liters", "2", "2 Pints = 0.9463529472 Liters")>
    <InlineData("Liquid Measure", "Quarts", "Liters", "1", "1 Quart = 0.9463529472 Liters")>
    <InlineData("Weight", "Pounds", "Grams", "", "453.59237 Grams = 1 Pound")>
    <InlineData("Weight", "Tons", "Metric Tons", "", "1 Metric Ton = 1.1023113109243879036148690067 Tons")>
    Public Sub EachUnitHasItsFactorAndSingular(type As String, english As String, metric As String, eValue As String, status As String)
        Choose(type, english, metric)
        ' An empty eValue means the metric-to-English direction. The metric value is the first
        ' word of the expected status; for example, 453.59237 grams must come out as 1 Pound.
        If eValue = "" Then Calculate("", status.Split(" "c)(0)) Else Calculate(eValue, "")
        Assert.Equal(status, form.ToolStripStatusLabel1.Text)
    End Sub
End Class

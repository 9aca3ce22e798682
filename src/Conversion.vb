''' <summary>
''' Converts a number between English and metric units for distance, weight, liquid measure and
''' temperature on a Windows form. Choosing a category in TypeBox refills both unit lists. The user
''' then types a value into exactly one of eBox or mBox, and Calculate fills the other box and
''' writes a sentence to the status bar. Non-temperature conversions pass through a base unit on
''' each side: each unit's size in the smallest unit of its list, plus a category factor linking the
''' two base units. Key filtering limits typing to digits, backspace and period. The copy buttons
''' turn on only after a calculation completes, and clearing turns them off again.
''' </summary>
Public Class Conversion

#Region "Format Functions"
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Calls clearForm first, which also wipes any earlier answer, so changing category never
    ''' leaves a result shown against units that no longer apply.
    ''' </summary>
    Private Sub TypeBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeBox.SelectedIndexChanged
        'clear the combo boxes
        clearForm()
        ' The placeholder sits at index 0, so setting SelectedIndex to 0 below leaves each list at
        ' "Select...". calculateButton_Click refuses to run until both lists show a real unit.
        EnglishBox.Items.Add("Select...")
        MetricBox.Items.Add("Select...")

        'determine what conversions are avialable
        If TypeBox.Text = "Distance" Then
            EnglishBox.Items.Add("Inches")
            EnglishBox.Items.Add("Feet")
            EnglishBox.Items.Add("Yards")
            EnglishBox.Items.Add("Miles")

            MetricBox.Items.Add("Millimeters")
            MetricBox.Items.Add("Centimeters")
            MetricBox.Items.Add("Meters")
            MetricBox.Items.Add("Kilometers")

        ElseIf TypeBox.Text = "Weight" Then
            EnglishBox.Items.Add("Ounces")
            EnglishBox.Items.Add("Pounds")
            EnglishBox.Items.Add("Tons")

            MetricBox.Items.Add("Grams")
            MetricBox.Items.Add("Kilograms")
            MetricBox.Items.Add("Metric Tons")

        ElseIf TypeBox.Text = "Liquid Measure" Then
            EnglishBox.Items.Add("Ounces")
            EnglishBox.Items.Add("Cups")
            EnglishBox.Items.Add("Pints")
            EnglishBox.Items.Add("Quarts")
            EnglishBox.Items.Add("Gallons")

            MetricBox.Items.Add("Milliliters")
            MetricBox.Items.Add("Liters")

        Else    'Temerature
            ' Temperature has one unit per side, so the placeholder is removed again. Index 0 then
            ' selects Fahrenheit and Celsuis directly, and the placeholder checks in Calculate
            ' pass without user action. Any category text other than the three named above also
            ' lands here.
            EnglishBox.Items.Clear()
            MetricBox.Items.Clear()
            EnglishBox.Items.Add("Fahrenheit")
            MetricBox.Items.Add("Celsuis")
        End If

    
        'set both combo box to 0 
        EnglishBox.SelectedIndex = 0
        MetricBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Empties both lists and resets results; callers must add items back before setting
    ''' SelectedIndex, or the assignment will throw on an empty list.
    ''' </summary>
    Private Sub clearForm()
        'clear forms
        EnglishBox.Items.Clear()
        MetricBox.Items.Clear()
        clearResults()
    End Sub

    ''' <summary>
    ''' Blanks both value boxes and the status text and disables the copy buttons, so copying is
    ''' only possible again after a new calculation.
    ''' </summary>
    Private Sub clearResults()
        'clear forms
        eBox.Text = ""
        mBox.Text = ""
        ToolStripStatusLabel1.Text = "Waiting for input..."
        eCopy.Enabled = False
        mCopy.Enabled = False
    End Sub

#End Region

#Region "Converstion Functions"

    ' Distance converstion formula:
    '      length measured in 1st unit * conv factor between units
    '  ------------------------------------------------
    '   length of 1 unit of 1st measure in 2nd measure
    '
    Public Function eConvert(ByVal dEnglish As Decimal, ByVal eMulti As Decimal, ByVal mMulti As Decimal, ByVal cFactor As Decimal) As Decimal
        'distance
        'eConvert is english to metric
        eConvert = ((dEnglish * eMulti * cFactor) / mMulti)

    End Function

    ''' <summary>
    ''' Reverses eConvert: times mMulti gives base metric units, divided by cFactor gives base
    ''' English units, divided by eMulti gives the chosen unit. For 1 Meters to Feet: 1*1000/25.4/12
    ''' ≈ 3.2808. A zero cFactor or eMulti raises a division error, which the caller's Try reports.
    ''' </summary>
    Public Function mConvert(ByVal dMetric As Decimal, ByVal mMulti As Decimal, ByVal eMulti As Decimal, ByVal cFactor As Decimal) As Decimal
        'distance
        'mConvert is metric to english
        mConvert = ((dMetric * mMulti) / cFactor) / eMulti

    End Function

    ''' <summary>
    ''' 5 / 9 is Double division, so the whole expression is computed as Double before CDec turns it
    ''' back into Decimal. For example, 212 gives 180 * 5/9 = 100.
    ''' </summary>
    Public Function tempConvertF(ByVal degreesF As Decimal) As Decimal
        'from ferinheight to celsuis 
        tempConvertF = CDec((degreesF - 32) * (5 / 9))
    End Function

    ''' <summary>
    ''' Also computed in Double because 1.8 is a Double literal. For example, 100 gives 100 * 1.8 +
    ''' 32 = 212.
    ''' </summary>
    Public Function tempConvertC(ByVal degreesC As Decimal) As Decimal
        'from celsuis to ferinheight
        tempConvertC = CDec((degreesC * 1.8) + 32)
    End Function

#End Region

#Region "Calculate Button Functions"
    Private Sub calculateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calculateButton.Click
        'make sure all the data is there
        If EnglishBox.Text = "Select..." Then
            MessageBox.Show("Please select English units", "Input needed")
            Exit Sub
        End If

        If MetricBox.Text = "Select..." Then
            MessageBox.Show("Please select Metric units", "Input needed")
            Exit Sub
        End If

        ' Exactly one value box must be filled. Whichever box is empty is the one the conversion
        ' writes into, and that choice sets the direction below.
        If eBox.Text = "" And mBox.Text = "" Then
            MessageBox.Show("Please enter either an English or Metric value", "Input needed")
            Exit Sub
        End If

        If eBox.Text <> "" And mBox.Text <> "" Then
            MessageBox.Show("Please only enter one value", "Too much input")
            Exit Sub
        End If

        'declare variables
        Dim eMulti As Decimal
        Dim mMulti As Decimal
        Dim cFactor As Decimal
        Dim eUnits As String
        Dim mUnits As String

        'declare some tempvaraible fro formating
        Dim templ As String
        Dim tempr As String

        If TypeBox.Text = "Temperature" Then
            'tempertuers are special case
            'needs no cFactor
            cFactor = 0

            ' These are cut to "degree" by dropping the last character only when the value text is
            ' exactly "1". A value such as "1.0" stays plural.
            eUnits = "degrees"
            mUnits = "degrees"

            'convert eBox to Celsuis
            If mBox.Text = "" Then

                ' eBox.Text is converted to Decimal implicitly. Text such as "." or "1.2.3" passes
                ' the key filter but fails here, and the full exception text is shown.
                Try
                    'convert eBox to Celasuis
                    mBox.Text = tempConvertF(eBox.Text)

                Catch ex As Exception
                    MessageBox.Show(ex.ToString(), "Program Error")
                    Exit Sub
                End Try

                'clean up units
                If eBox.Text = "1" Then eUnits = Microsoft.VisualBasic.Left(eUnits, Len(eUnits) - 1)
                If mBox.Text = "1" Then mUnits = Microsoft.VisualBasic.Left(mUnits, Len(mUnits) - 1)

                'send the results
                ToolStripStatusLabel1.Text = eBox.Text & " " & eUnits & " " & EnglishBox.Text & " = " & mBox.Text & " " & mUnits & " " & MetricBox.Text

            Else
                'convert to ferinhight

                Try
                    'convert mBox to Fahrenheit
                    eBox.Text = tempConvertC(mBox.Text)

                Catch ex As Exception
                    MessageBox.Show(ex.ToString(), "Program Error")
                    Exit Sub
                End Try

                'clean up units
                If eBox.Text = "1" Then eUnits = Microsoft.VisualBasic.Left(eUnits, Len(eUnits) - 1)
                If mBox.Text = "1" Then mUnits = Microsoft.VisualBasic.Left(mUnits, Len(mUnits) - 1)

                'send the results
                ToolStripStatusLabel1.Text = mBox.Text & " " & mUnits & " " & MetricBox.Text & " = " & eBox.Text & " " & eUnits & " " & EnglishBox.Text
            End If

        Else
            'determine what mutli's
            'english values
            If EnglishBox.Text = "Inches" Then
                ' Each English unit is expressed in the smallest unit of its category. Miles 63360
                ' = 5280 * 12 inches, Tons 32000 = 2000 * 16 ounces, Gallons 128 fluid ounces.
                ' "Ounces" appears in both weight and liquid lists and is 1 in each.
                eMulti = 1

            ElseIf EnglishBox.Text = "Feet" Then
                eMulti = 12

            ElseIf EnglishBox.Text = "Yards" Then
                eMulti = 36

            ElseIf EnglishBox.Text = "Miles" Then
                eMulti = 63360

            ElseIf EnglishBox.Text = "Ounces" Then
                eMulti = 1

            ElseIf EnglishBox.Text = "Pounds" Then
                eMulti = 16

            ElseIf EnglishBox.Text = "Tons" Then
                eMulti = 32000

            ElseIf EnglishBox.Text = "Cups" Then
                eMulti = 8

            ElseIf EnglishBox.Text = "Pints" Then
                eMulti = 16

            ElseIf EnglishBox.Text = "Quarts" Then
                eMulti = 32

            ElseIf EnglishBox.Text = "Gallons" Then
                eMulti = 128

            End If

            'metric values
            If MetricBox.Text = "Millimeters" Then
                ' Each metric unit is expressed in millimeters, grams or milliliters, for example
                ' Metric Tons 1000000 grams.
                mMulti = 1

            ElseIf MetricBox.Text = "Centimeters" Then
                mMulti = 10

            ElseIf MetricBox.Text = "Meters" Then
                mMulti = 1000

            ElseIf MetricBox.Text = "Kilometers" Then
                mMulti = 1000000

            ElseIf MetricBox.Text = "Grams" Then
                mMulti = 1

            ElseIf MetricBox.Text = "Kilograms" Then
                mMulti = 1000

            ElseIf MetricBox.Text = "Metric Tons" Then
                mMulti = 1000000

            ElseIf MetricBox.Text = "Milliliters" Then
                mMulti = 1

            ElseIf MetricBox.Text = "Liters" Then
                mMulti = 1000

            End If

            'determine conversion factor 
            If TypeBox.Text = "Distance" Then
                ' Metric base units per English base unit: 25.4 mm per inch, 28.349523125 g per
                ' ounce, 29.5735296 ml per fluid ounce. Example: 2 Feet to Centimeters gives
                ' eConvert = 2 * 12 * 25.4 / 10 = 60.96.
                cFactor = 25.4

            ElseIf TypeBox.Text = "Weight" Then
                cFactor = 28.349523125

            ElseIf TypeBox.Text = "Liquid Measure" Then
                cFactor = 29.5735296

            End If

            'save values for formatting - important 
            templ = EnglishBox.Text
            ' These copies are edited into singular wording below for the status sentence, while
            ' the list selections themselves stay unchanged.
            tempr = MetricBox.Text

            'convert eBox to mBox, or mBox to eBox
            If mBox.Text = "" Then
                'convert to metric from english
                Try
                    'convert english to metric
                    mBox.Text = eConvert(eBox.Text, eMulti, mMulti, cFactor)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString(), "Program Error")
                    Exit Sub
                End Try

                'fix the grammer - Take into account inch/feet/yard
                If mBox.Text = "1" Then
                    ' A result reading exactly "1" drops the trailing letter, for example "Meters"
                    ' to "Meter" or "Metric Tons" to "Metric Ton".
                    tempr = Microsoft.VisualBasic.Left(tempr, Len(tempr) - 1)
                End If

                ' Inches and Feet are spelled out because dropping the last letter would give
                ' "Inche" and "Fee". Yards, Miles, Pounds and the rest simply lose the final "s".
                If eBox.Text = "1" Then
                    'force singular for Inches, Feet, Yard
                    If templ = "Inches" Then
                        templ = "Inch"
                    ElseIf templ = "Feet" Then
                        templ = "Foot"
                    Else
                        templ = Microsoft.VisualBasic.Left(templ, Len(templ) - 1)
                    End If
                End If

                'send the data - english to metric
                ToolStripStatusLabel1.Text = eBox.Text & " " & templ & " = " & mBox.Text & " " & tempr

            Else
                'convert to english from metric
                Try
                    'convert metric to english
                    eBox.Text = mConvert(mBox.Text, mMulti, eMulti, cFactor)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString(), "Program Error")
                    Exit Sub
                End Try

                'fix the grammer - Take into account inch/feet/yard
                If mBox.Text = "1" Then
                    tempr = Microsoft.VisualBasic.Left(tempr, Len(tempr) - 1)
                End If

                ' Same singular rules as the English-to-metric direction, applied after mConvert
                ' has filled eBox.
                If eBox.Text = "1" Then
                    'force singular for Inches, Feet, Yard
                    If templ = "Inches" Then
                        templ = "Inch"
                    ElseIf templ = "Feet" Then
                        templ = "Foot"
                    Else
                        templ = Microsoft.VisualBasic.Left(templ, Len(templ) - 1)
                    End If
                End If

                'send the data - metric to english
                ToolStripStatusLabel1.Text = mBox.Text & " " & tempr & " = " & eBox.Text & " " & templ
            End If
        End If

        'enable the copy buttons
        eCopy.Enabled = True
        mCopy.Enabled = True

    End Sub

    Private Sub eCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eCopy.Click
        'send the info to the clipboard
        Try
            ' SetText throws on an empty string or when the clipboard cannot be opened, so both
            ' cases end in the message below.
            Clipboard.SetText(eBox.Text)
        Catch ex As Exception
            MessageBox.Show("Oops, the copy failed.  Please try again.", "Program Error")
        End Try
    End Sub

    Private Sub mCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCopy.Click
        'send the info to the clipboard
        Try
            Clipboard.SetText(mBox.Text)
        Catch ex As Exception
            MessageBox.Show("Oops, the copy failed.  Please try again.", "Program Error")
        End Try
    End Sub
#End Region

#Region "Text Box Check"
    ''' <summary>
    ''' Returns True to suppress a key. Allowed codes are 48 to 57 (digits 0 to 9), 8 (backspace)
    ''' and 46 (period). KCode arrives as a String and is converted back to a number for each
    ''' comparison. And binds tighter than Or, so the test reads as digit range Or 8 Or 46. No minus
    ''' sign is accepted, so negative values cannot be typed.
    ''' </summary>
    Private Function TrapKey(ByVal KCode As String) As Boolean
        If (KCode >= 48 And KCode <= 57 Or KCode = 8 Or KCode = 46) Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub eBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles eBox.KeyPress
        ' Asc gives the character code, which is passed to TrapKey as a String. Setting Handled to
        ' True keeps the character out of the box.
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub

    Private Sub mBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mBox.KeyPress
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub
#End Region

    ''' <summary>
    ''' Clears only the values, the status text and the copy buttons; the category and unit
    ''' selections are left as they are.
    ''' </summary>
    Private Sub clearRButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearRButton.Click
        clearResults()
    End Sub

    ''' <summary>
    ''' Moving TypeBox from no selection to index 0 raises SelectedIndexChanged, which fills the
    ''' unit lists for the first category before the form appears.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'initalaze the form
        TypeBox.SelectedIndex = 0

        eCopy.Enabled = False
        mCopy.Enabled = False
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' ShowDialog blocks this form until the about box is closed.
        AboutBox1.ShowDialog()
    End Sub
End Class

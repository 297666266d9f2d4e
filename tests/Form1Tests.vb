<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives Form1 through its own controls as a user would. Needs LANG=ja_JP.UTF-8 and an X display.
Public Class Form1Tests

    ' Runs answer on the newest open window from a timer while click runs, so that a modal window
    ' that click opens is answered and the run never hangs.
    Private Shared Sub Answering(ByVal answer As Action(Of Form), ByVal click As Action)
        ' Tick is raised by the message loop, which a modal window opened by click keeps running,
        ' so answer runs while click is still blocked.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' Stopping first keeps answer to a single run even though the
                                   ' modal loop goes on pumping messages.
                                   t.Stop()
                                   ' The last entry in OpenForms is taken to be the window that
                                   ' click has just opened.
                                   answer(Application.OpenForms(Application.OpenForms.Count - 1))
                               End Sub
            t.Start()
            ' If click opens nothing and pumps no messages, it returns and the timer is disposed
            ' without ticking, so answer never runs.
            click()
        End Using
    End Sub

    ' The message of the MsgBox that click shows, closed from the test; Nothing when none shows.
    Private Shared Function MessageOf(ByVal click As Action) As String
        Dim text As String = Nothing
        Answering(Sub(box)
                      ' Mono's message box form keeps its message in this field.
                      text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                      box.Close()
                  End Sub, click)
        ' text was filled in by the callback before Answering returned, or stays Nothing when no
        ' box appeared.
        Return text
    End Function

    Private Shared Function Calculate(ByVal form As Form1, ByVal zone As Integer, ByVal x As String, ByVal y As String) As Double()
        ' An index of -1 leaves no zone selected, which Calc refuses.
        form.ComboBox1.SelectedIndex = zone
        form.TextBox1.Text = x
        form.TextBox2.Text = y
        form.Calc.PerformClick()
        ' CDbl parses with the current culture, which is one reason the tests need a fixed LANG.
        Return {CDbl(form.TextBox3.Text), CDbl(form.TextBox4.Text)}
    End Function

    Private Shared Function Shown() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub StartOpensForm1()
        Dim main As Form = Nothing
        Answering(Sub(f)
                      main = f
                      f.Close()
                  End Sub, Sub() GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        Assert.IsType(Of Form1)(main)
        Assert.Equal("大座標から地図", main.Text)
    End Sub

    <Fact>
    Public Sub CalcGivesLatitudeAndLongitudeOnOldDatum()
        Using form = Shown()
            Dim r = Calculate(form, 8, "-35000", "-5000")
            Assert.Equal(35.684482152, r(0), 8)
            Assert.Equal(139.7780857004, r(1), 8)
            r = Calculate(form, 0, "12345.6", "-23456.7")
            Assert.Equal(33.111085753, r(0), 8)
            Assert.Equal(129.2486304876, r(1), 8)
        End Using
    End Sub

    <Fact>
    Public Sub DatumChoiceChangesResult()
        Using form = Shown()
            ' RadioButton2 gives the same result as the default form, so RadioButton1 is the
            ' choice that changes the datum.
            form.RadioButton1.Checked = True
            Dim r = Calculate(form, 8, "-35000", "-5000")
            Assert.Equal(35.6845156528, r(0), 8)
            Assert.Equal(139.7780922743, r(1), 8)
            form.RadioButton2.Checked = True
            r = Calculate(form, 8, "-35000", "-5000")
            Assert.Equal(35.684482152, r(0), 8)
            Assert.Equal(139.7780857004, r(1), 8)
        End Using
    End Sub

    <Fact>
    Public Sub LatitudeInputShowsDmsAndEnablesMapButtons()
        Using form = Shown()
            form.TextBox3.Text = "35.6839"
            ' 35.6839° is 35° plus 0.6839 × 60 = 41.034′, and 0.034 × 60 = 2.04″.
            Assert.Equal("35°41’02.04" & ChrW(&H201D), form.Label8.Text)
            ' The map buttons stay disabled until a longitude has also been entered.
            Assert.False(form.ButG.Enabled)
            form.TextBox4.Text = "139.75"
            Assert.Equal("139°45’00.00" & ChrW(&H201D), form.Label9.Text)
            Assert.True(form.ButG.Enabled And form.ButY.Enabled And form.ButM.Enabled And form.ButGoo.Enabled)
            form.TextBox3.Text = "abc"
            Assert.Equal("", form.Label8.Text)
            Assert.False(form.ButG.Enabled Or form.ButY.Enabled Or form.ButM.Enabled Or form.ButGoo.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CalcRefusesMissingInputAndKeepsResult()
        Using form = Shown()
            Dim kept = Calculate(form, 8, "-35000", "-5000")
            For Each c In {(8, "", "-5000", "大座標値を入力してください。"),
                           (8, "-35000", "abc", "大座標値を入力してください。"),
                           (-1, "-35000", "-5000", "位置を指定してください。")}
                form.ComboBox1.SelectedIndex = c.Item1
                form.TextBox1.Text = c.Item2
                form.TextBox2.Text = c.Item3
                Assert.Equal(c.Item4, MessageOf(Sub() form.Calc.PerformClick()))
                ' A refused Calc leaves the earlier latitude and longitude in place.
                Assert.Equal(kept, {CDbl(form.TextBox3.Text), CDbl(form.TextBox4.Text)})
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Dialog1AnswerSetsZone()
        Using form = Shown()
            ' Each case is dialog text, whether OK is pressed, and the expected zone index. The
            ' Cancel case relies on the 18 set by the case before it, so the order matters. Text
            ' without the leading full-width space selects no zone.
            For Each c In {("　Ⅸ系", True, 8), ("ⅩⅨ系", True, 18), ("　Ⅸ系", False, 18), ("Ⅸ系", True, -1)}
                Answering(Sub(f)
                              Dim d = DirectCast(f, Dialog1)
                              d.TextBox1.Text = c.Item1
                              If c.Item2 Then d.OK_Button.PerformClick() Else d.Cancel_Button.PerformClick()
                          End Sub, Sub() form.Button1.PerformClick())
                Assert.Equal(c.Item3, form.ComboBox1.SelectedIndex)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MapButtonsOpenTheirUrls()
        Dim out As New IO.StringWriter()
        Dim saved = Console.Out
        Using form = Shown()
            form.TextBox3.Text = "35.5"
            form.TextBox4.Text = "139.75"
            ' Output is redirected only around the clicks, because the Process stub writes each
            ' URL as one line to standard output.
            Console.SetOut(out)
            Try
                For Each b In {form.ButG, form.ButY, form.ButM, form.ButGoo}
                    b.PerformClick()
                Next
            Finally
                ' Console.Out is restored even if a click throws, so later output is not
                ' swallowed.
                Console.SetOut(saved)
            End Try
        End Using
        ' The URLs follow the button order. The Mapion and goo forms give 35.5 as 35 degrees 30
        ' minutes.
        Assert.Equal({"http://maps.google.co.jp/maps?z=17&ll=35.5,139.75",
                      "http://map.yahoo.co.jp/pl?sc=3&mode=map&type=scroll&lat=35.5&lon=139.75",
                      "http://www.mapion.co.jp/c/f?&grp=all&uc=1&scl=70000&nl=35/30/00.00&el=139/45/00.00",
                      "http://map.goo.ne.jp/map.php?MAP=E139.45.0N35.30.0"},
                     out.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

End Class

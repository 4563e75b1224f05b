' The program of 001_CustomApplicationStartMenu: Form1 shown under Xvfb, its menu as the designer
' and Form1_Load make it.
<TestFixture>
Public Class Form1Tests

    ''' <summary>
    ''' The menu is found by its designer name; if no control of that name exists, the cast yields
    ''' Nothing and later use fails.
    ''' </summary>
    Private Shared Function MenuOf(form As Form) As CustomApplicationStartMenu.CustomStartMenu
        Return CType(form.Controls("CustomStartMenu1"), CustomApplicationStartMenu.CustomStartMenu)
    End Function

    Private Shared Function LabelOf(form As Form) As Label
        Return CType(form.Controls("Label1"), Label)
    End Function

    ''' <summary>
    ''' PerformClick runs the Start button's Click handlers. DoEvents then handles pending messages,
    ''' and Refresh repaints at once, so the entry rectangles match the menu as it now stands.
    ''' </summary>
    Private Shared Sub PressStart(form As Form)
        CType(form.Controls("ToolStrip1"), ToolStrip).Items("btnStart").PerformClick()
        Application.DoEvents()
        MenuOf(form).Refresh()
    End Sub

    ''' <summary>A new Form1, shown, with its menu opened by the Start button.</summary>
    Private Shared Function OpenMenu() As CustomApplicationStartMenu.Form1
        ' Showing the form raises its Load event, so the menu has the entries that Form1_Load sets
        ' before Start is pressed.
        Dim form As New CustomApplicationStartMenu.Form1()
        form.Show()
        PressStart(form)
        Return form
    End Function

    ''' <summary>
    ''' Runs action while a timer closes every other open form (the message boxes) and returns
    ''' their titles, so that no test waits on a modal box.
    ''' </summary>
    Private Shared Function Boxes(action As Action) As List(Of String)
        Dim titles As New List(Of String)
        ' This snapshot is taken before the action runs, so only forms opened during the action
        ' are recorded and closed; forms already open stay untouched.
        Dim keep As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        ' A WinForms Timer ticks on the UI thread only while messages are pumped, which a modal
        ' box's own loop does, so the closer runs while action is blocked. Disposing it at End
        ' Using stops later ticks.
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form)().Except(keep).ToList()
                                            titles.Add(box.Text)
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return titles
    End Function

    ''' <summary>
    ''' Starts the program through its entry point, where My.Application makes Form1 its main form;
    ''' onShown runs once Form1 is shown, Form1 is closed after it if still open, and the call
    ''' returns when the program has ended.
    ''' </summary>
    Private Shared Sub RunProgram(onShown As Action(Of Form))
        ' Exceptions thrown inside the Tick handler would surface within the program's message
        ' loop, so they are kept here and rethrown once the entry point has returned.
        Dim failure As Exception = Nothing
        Using starter As New Timer With {.Interval = 100}
            AddHandler starter.Tick, Sub()
                                         Dim form = Application.OpenForms.OfType(Of CustomApplicationStartMenu.Form1)().FirstOrDefault()
                                         ' The timer polls until Form1 exists and is visible;
                                         ' stopping it first ensures onShown runs only once.
                                         If form Is Nothing OrElse Not form.Visible Then Return
                                         starter.Stop()
                                         Try
                                             onShown(form)
                                         Catch ex As Exception
                                             failure = ex
                                         End Try
                                         ' Form1 is closed here if onShown left it open, so the
                                         ' program is not left running and the test can continue.
                                         If Not form.IsDisposed Then form.Close()
                                     End Sub
            starter.Start()
            ' The entry point is invoked with an empty argument array and blocks until the
            ' program's run ends.
            GetType(CustomApplicationStartMenu.Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        End Using
        If failure IsNot Nothing Then Throw failure
    End Sub

    <Test>
    Public Sub ProgramStartsWithForm1AndTheFiveEntriesOfItsLoad()
        Dim texts As New List(Of String)
        Dim loaded As Boolean = False
        RunProgram(Sub(form)
                       Dim menu = MenuOf(form)
                       ' The check is taken inside onShown, while the form is still open; it tests
                       ' that Form1_Load set the title and five entries.
                       loaded = menu.TopAreaText = "Start-Menü" AndAlso menu.MenuCount = 5
                       ' Pressing Start makes the menu visible and repaints it, which lays out the
                       ' five entry rectangles that EntryCenter reads.
                       PressStart(form)
                       For i = 0 To 4
                           Mouse(menu, "OnMouseMove", EntryCenter(menu, i))
                           texts.Add(menu.CurrentMenuText)
                       Next
                   End Sub)
        Assert.IsTrue(loaded)
        CollectionAssert.AreEqual({"Rezepte", "Suchen", "Dokumente", "Optionen", "Beenden!"}, texts)
    End Sub

    <Test>
    Public Sub BeendenClosesForm1AndEndsTheProgram()
        Dim closed As Boolean = False
        Dim titles As List(Of String) = Nothing
        RunProgram(Sub(form)
                       PressStart(form)
                       ' The click is wrapped in Boxes so that a box, if one opened, would be
                       ' recorded and closed instead of blocking; for Beenden! none is expected.
                       titles = Boxes(Sub() Click(MenuOf(form), EntryCenter(MenuOf(form), 4)))
                       ' The check accepts either outcome: the form is disposed or only hidden.
                       closed = form.IsDisposed OrElse Not form.Visible
                   End Sub)
        Assert.IsTrue(closed)
        CollectionAssert.IsEmpty(titles)
    End Sub

    <Test>
    Public Sub StartButtonShowsThenHidesTheMenuAndHidesTheLabel()
        Using form = OpenMenu()
            ' OpenMenu already pressed Start once, so this second press is expected to hide the
            ' menu again.
            Assert.IsTrue(MenuOf(form).Visible)
            ' The label is made visible first, so the test proves that the second press hides it.
            LabelOf(form).Visible = True
            PressStart(form)
            Assert.IsFalse(MenuOf(form).Visible)
            Assert.IsFalse(LabelOf(form).Visible)
        End Using
    End Sub

    <Test>
    Public Sub HoverShowsTheEntrysDetailsBesideTheMenuAndHidesOffTheEntries()
        Using form = OpenMenu()
            Dim menu = MenuOf(form), label = LabelOf(form)
            ' Entry 0 is disabled so that the test can later check the disabled notice shown for
            ' it.
            menu.DisabledMenuIndex = 0

            Mouse(menu, "OnMouseMove", EntryCenter(menu, 1))
            Dim r = menu.CurrentMenuRectangle
            Assert.IsTrue(label.Visible)
            ' The expected point lies one pixel right of the menu's right edge, at the hovered
            ' entry's top; r.Y is in menu coordinates, so it is offset by menu.Top.
            Assert.AreEqual(New Point(menu.Left + menu.Width + 1, menu.Top + r.Y), label.Location)
            StringAssert.StartsWith("aktueller Menü-Text: Suchen" & vbCrLf & "aktueller Menü-Index: 1" & vbCrLf, label.Text)
            StringAssert.EndsWith(r.Location.ToString & vbCrLf & "Breite: " & r.Width & " Höhe: " & r.Height, label.Text)

            Mouse(menu, "OnMouseMove", EntryCenter(menu, 4))
            StringAssert.StartsWith("Beendet das Programm!" & vbCrLf & "aktueller Menü-Text: Beenden!", label.Text)
            Mouse(menu, "OnMouseMove", EntryCenter(menu, 0))
            StringAssert.StartsWith("Menü-Eintrag ist deaktiviert!" & vbCrLf & "aktueller Menü-Text: Rezepte", label.Text)

            ' This point, 3 pixels from the right edge at mid height, is expected to be off every
            ' entry, which hides the label.
            Mouse(menu, "OnMouseMove", New Point(menu.Width - 3, menu.Height \ 2))
            Assert.IsFalse(label.Visible)
        End Using
    End Sub

    <Test>
    Public Sub EntryClickShowsItsBoxThenHidesTheMenuAndDisablesTheEntry()
        Using form = OpenMenu()
            Dim menu = MenuOf(form)
            ' Clicking entry 1 is expected to show one box titled with the entry's one-based
            ' number, hide the menu, and make entry 1 the disabled entry.
            CollectionAssert.AreEqual({"2. Menü-Eintrag"}, Boxes(Sub() Click(menu, EntryCenter(menu, 1))))
            Assert.IsFalse(menu.Visible)
            Assert.AreEqual(1, menu.DisabledMenuIndex)

            PressStart(form)
            ' Entry 1 is now disabled, so clicking it opens no box; clicking entry 2 then moves
            ' the disabled index to 2, so only one entry is disabled at a time.
            CollectionAssert.IsEmpty(Boxes(Sub() Click(menu, EntryCenter(menu, 1))))
            CollectionAssert.AreEqual({"3. Menü-Eintrag"}, Boxes(Sub() Click(menu, EntryCenter(menu, 2))))
            Assert.AreEqual(2, menu.DisabledMenuIndex)
        End Using
    End Sub

    <Test>
    Public Sub TopImageClickShowsDateAndTimeThenHidesMenuAndLabel()
        Using form = OpenMenu()
            Dim menu = MenuOf(form)
            ' Hovering first makes the label visible, so the test can show that the image click
            ' hides it.
            Mouse(menu, "OnMouseMove", EntryCenter(menu, 0))
            Dim image = menu.TopAreaImageRect
            ' The click point is the middle of the image rectangle, using integer halves of its
            ' width and height.
            Dim center As New Point(image.X + image.Width \ 2, image.Y + image.Height \ 2)
            CollectionAssert.AreEqual({"Datum und Uhrzeit"}, Boxes(Sub() Click(menu, center)))
            Assert.IsFalse(menu.Visible)
            Assert.IsFalse(LabelOf(form).Visible)
        End Using
    End Sub

    <Test>
    Public Sub ClickOnTheFormHidesMenuAndLabel()
        Using form = OpenMenu()
            Mouse(MenuOf(form), "OnMouseMove", EntryCenter(MenuOf(form), 0))
            ' OnClick is raised on the form itself, not on the menu, as a click on the form's free
            ' area would do.
            Raise(form, "OnClick", EventArgs.Empty)
            Assert.IsFalse(MenuOf(form).Visible)
            Assert.IsFalse(LabelOf(form).Visible)
        End Using
    End Sub

End Class

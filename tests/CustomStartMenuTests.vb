' The control of 002_CustomStartMenu, through its library build.
<TestFixture>
Public Class CustomStartMenuTests

    ''' <summary>
    ''' Every test starts from this menu, so the rectangles asserted below follow from its numbers:
    ''' 249 by 319 pixels, padding 5 on each side, and three entries A, B and C.
    ''' </summary>
    Private Shared Function NewMenu() As CustomStartMenu.CustomStartMenu
        Return New CustomStartMenu.CustomStartMenu With {.Size = New Size(249, 319), .Padding = New Padding(5), .MenuCount = 3, .MenuTextArray = "A,B,C"}
    End Function

    ''' <summary>
    ''' DrawToBitmap runs the control's paint, which also lays out the entry rectangles that
    ''' EntryCenter reads, so each test paints before it locates an entry.
    ''' </summary>
    Private Shared Function Paint(menu As Control) As Bitmap
        Dim bmp As New Bitmap(menu.Width, menu.Height)
        menu.DrawToBitmap(bmp, New Rectangle(Point.Empty, menu.Size))
        Return bmp
    End Function

    <Test>
    Public Sub PaintLaysOutAndFillsAreasSideBarAndEntriesInTheirColours()
        Using menu = NewMenu()
            ' The side bar width fixes where the entries start, and the worked rectangles below
            ' depend on this value of 28.
            menu.SideBarWidth = 28
            menu.TopAreaFont = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)
            menu.BottomAreaFont = New Font("Arial", 10.0!)
            ' Each gradient gets the same colour at both ends, so every area paints as one solid
            ' colour and a single GetPixel can be compared exactly.
            menu.TopAreaGradientColor1 = Color.Red : menu.TopAreaGradientColor2 = Color.Red
            menu.BottomAreaGradientColor1 = Color.Blue : menu.BottomAreaGradientColor2 = Color.Blue
            menu.SideBarGradientColor1 = Color.Lime : menu.SideBarGradientColor2 = Color.Lime
            menu.MenuGradientColor1 = Color.Yellow : menu.MenuGradientColor2 = Color.Yellow
            menu.MenuGradientColorMouseMove1 = Color.Orange : menu.MenuGradientColorMouseMove2 = Color.Orange
            menu.DisabledMenuGradientColor1 = Color.Gray : menu.DisabledMenuGradientColor2 = Color.Gray
            ' Entry 1 should paint in the mouse-move colours and entry 2 in the disabled colours,
            ' while entry 0 keeps the normal colours; this gives the expected order Yellow,
            ' Orange, Gray.
            menu.CurrentMenuIndex = 1
            menu.DisabledMenuIndex = 2
            Dim bmp = Paint(menu)

            ' The designer's worked example.
            Assert.AreEqual(New Rectangle(5, 5, 239, 33), menu.TopAreaRect)
            ' The inner width is 249 - 2*5 = 239 from x=5. The top area covers y 5 to 37, and the
            ' bottom area covers y 285 to 313, ending at 319 - 5. The side bar fills y 39 to 283
            ' (height 245) between them and is 28 pixels wide.
            Assert.AreEqual(New Rectangle(5, 285, 239, 29), menu.BottomAreaRect)
            Assert.AreEqual(New Rectangle(5, 39, 28, 245), menu.SideBarRect)
            ' No TopAreaImage is set in this test, so its rectangle stays empty.
            Assert.AreEqual(Rectangle.Empty, menu.TopAreaImageRect)

            ' Each sample point lies inside one area: (100,20) is in the top area, (100,300) is in
            ' the bottom area, and (19,270) is in the side bar, which spans x 5 to 32.
            Assert.AreEqual(Color.Red.ToArgb(), bmp.GetPixel(100, 20).ToArgb())
            Assert.AreEqual(Color.Blue.ToArgb(), bmp.GetPixel(100, 300).ToArgb())
            Assert.AreEqual(Color.Lime.ToArgb(), bmp.GetPixel(19, 270).ToArgb())
            Dim expected() As Color = {Color.Yellow, Color.Orange, Color.Gray}
            For i = 0 To 2
                Dim p = EntryCenter(menu, i)
                Assert.Greater(p.X, menu.SideBarRect.Right)
                ' The sample at x = 249 - 20 = 229 lies right of the side bar and inside the
                ' 239-wide inner area, in each entry's row.
                Assert.AreEqual(expected(i).ToArgb(), bmp.GetPixel(menu.Width - 20, p.Y).ToArgb(), "entry " & i)
            Next
        End Using
    End Sub

    <Test>
    Public Sub MovingOverAnEntryMakesItCurrentAndMovingOffClearsIt()
        Using menu = NewMenu()
            ' The paint fills the entry rectangles; without it EntryCenter would have no layout to
            ' read.
            Paint(menu)
            Mouse(menu, "OnMouseMove", EntryCenter(menu, 1))
            Assert.AreEqual(1, menu.CurrentMenuIndex)
            Assert.AreEqual("B", menu.CurrentMenuText)
            Assert.IsTrue(menu.CurrentMenuRectangle.Contains(EntryCenter(menu, 1)))
            Assert.Greater(menu.CurrentMenuRectangle.Y, 0)

            ' Point (1,1) lies in the padding, off every entry, so the current entry resets to -1
            ' with empty text and an empty rectangle.
            Mouse(menu, "OnMouseMove", New Point(1, 1))
            Assert.AreEqual(-1, menu.CurrentMenuIndex)
            Assert.AreEqual("", menu.CurrentMenuText)
            Assert.AreEqual(Rectangle.Empty, menu.CurrentMenuRectangle)
        End Using
    End Sub

    <Test>
    Public Sub ClickOnAnEnabledEntryRaisesMenuClickOnceWithItsIndexAndText()
        Using menu = NewMenu()
            Dim clicks As New List(Of String)
            ' The handler records the index and text at the moment the event is raised, so the
            ' assertion also checks that both are set before MenuClick fires.
            AddHandler menu.MenuClick, Sub() clicks.Add(menu.CurrentMenuIndex & ":" & menu.CurrentMenuText)
            Paint(menu)
            ' Click sends OnMouseDown and then OnMouseUp at the same point.
            Click(menu, EntryCenter(menu, 2))
            CollectionAssert.AreEqual({"2:C"}, clicks)
        End Using
    End Sub

    <Test>
    Public Sub ClickOnTheDisabledEntryRaisesNoMenuClick()
        Using menu = NewMenu()
            Dim clicks As Integer = 0
            AddHandler menu.MenuClick, Sub() clicks += 1
            ' The entry is disabled before painting, so the layout and colours already reflect it
            ' when the click arrives.
            menu.DisabledMenuIndex = 0
            Paint(menu)
            Click(menu, EntryCenter(menu, 0))
            Assert.AreEqual(0, clicks)
        End Using
    End Sub

    <Test>
    Public Sub ReleaseOnTheTopImageRaisesTopAreaImageClickOnlyWhileEnabled()
        Using menu = NewMenu()
            Dim clicks As Integer = 0
            AddHandler menu.TopAreaImageClick, Sub() clicks += 1
            menu.TopAreaImage = New Bitmap(32, 32)
            Paint(menu)
            Dim image = menu.TopAreaImageRect
            Assert.AreEqual(New Size(32, 32), image.Size)
            Dim p As New Point(image.X + 16, image.Y + 16)
            ' Only OnMouseUp is sent, with no OnMouseDown first, and this alone is expected to
            ' raise TopAreaImageClick once.
            Mouse(menu, "OnMouseUp", p)
            Assert.AreEqual(1, clicks)

            ' With the flag off, the same release must leave the count at 1.
            menu.UseTopAreaImageClickEvent = False
            Mouse(menu, "OnMouseUp", p)
            Assert.AreEqual(1, clicks)
        End Using
    End Sub

End Class

' Drives a custom start-menu control on the form: Load sets its colours, images and five menu
' texts, the start button toggles it, and its events report on the hovered or clicked entry.
' Hovering fills a label beside the menu with the current entry's text, index and rectangle.
' Clicking either closes the form on the exit entry or makes the clicked entry the disabled one.
' Every path that hides the menu also hides the label, so the label never outlives the menu it
' describes.
Option Explicit On
Option Strict On

Public Class Form1

    ''' <summary>
    ''' Clicking the bare form surface dismisses both the menu and its hover label.
    ''' </summary>
    Private Sub Form1_Click(sender As Object, e As EventArgs) Handles Me.Click
        CustomStartMenu1.Visible = False
        Label1.Visible = False
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me
            .CustomStartMenu1.ImageList = .ImageList1
            .CustomStartMenu1.TopAreaImage = SystemIcons.Information.ToBitmap
            ' The start button reuses the top-area bitmap, so both show the same information icon.
            .btnStart.Image = .CustomStartMenu1.TopAreaImage

            ' Two tones are reused throughout: the top area runs dark to light, while the bottom
            ' area, side bar and menu gradients run light to dark.
            Dim sideBarTop As Color = Color.FromArgb(255, 251, 245, 195)
            Dim bottomArea As Color = Color.FromArgb(255, 176, 155, 61)

            .CustomStartMenu1.MenuGradientOrientation = CustomStartMenu.eGradientOrientation.Horizontal
            .CustomStartMenu1.MenuGradientOrientationMouseMove = CustomStartMenu.eGradientOrientation.Vertical

            .CustomStartMenu1.BackColor = sideBarTop

            .CustomStartMenu1.TopAreaGradientColor1 = bottomArea
            .CustomStartMenu1.TopAreaGradientColor2 = sideBarTop

            .CustomStartMenu1.BottomAreaGradientColor1 = sideBarTop
            .CustomStartMenu1.BottomAreaGradientColor2 = bottomArea

            .CustomStartMenu1.SideBarGradientColor1 = sideBarTop
            .CustomStartMenu1.SideBarGradientColor2 = bottomArea

            .CustomStartMenu1.MenuGradientColor1 = sideBarTop
            .CustomStartMenu1.MenuGradientColor2 = bottomArea

            .CustomStartMenu1.MenuGradientColorMouseMove1 = sideBarTop
            .CustomStartMenu1.MenuGradientColorMouseMove2 = bottomArea

            .CustomStartMenu1.DisabledMenuGradientColor1 = Color.WhiteSmoke
            .CustomStartMenu1.DisabledMenuGradientColor2 = Color.WhiteSmoke
            .CustomStartMenu1.DisabledMenuForeColor = Color.Silver

            .CustomStartMenu1.TopAreaForeColor = Color.White
            .CustomStartMenu1.TopAreaText = "Start-Menü"

            ' The form icon is scaled to 16 by 16 pixels for the bottom area.
            .CustomStartMenu1.BottomAreaImage = New System.Drawing.Bitmap(Me.Icon.ToBitmap, 16, 16)
            .CustomStartMenu1.BottomAreaTextForeColor = Color.MediumBlue
            .CustomStartMenu1.BottomAreaText = My.Application.Info.ProductName
            .CustomStartMenu1.SideBarWidth = 32

            ' The count of 5 matches the five texts joined below with the control's own delimiter,
            ' so adding or removing an entry means changing both.
            .CustomStartMenu1.MenuCount = 5
            Dim delimitor As String = .CustomStartMenu1.MenuTextArrayDelimitor
            .CustomStartMenu1.MenuTextArray = "Rezepte" _
                & delimitor _
                & "Suchen" _
                & delimitor _
                & "Dokumente" _
                & delimitor _
                & "Optionen" _
                & delimitor _
                & "Beenden!"
        End With
    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        With Me
            .CustomStartMenu1.Visible = Not .CustomStartMenu1.Visible
            .Label1.Visible = False
        End With
    End Sub

    Private Sub CustomStartMenu1_MenuClick(sender As Object, e As EventArgs) Handles CustomStartMenu1.MenuClick
        With CustomStartMenu1
            ' The exit entry is recognised only by its text, so this literal must match the last
            ' entry set in Form1_Load and the check in the MouseMove handler.
            If .CurrentMenuText = "Beenden!" Then
                Me.Close()
            Else
                ' The caption adds one to the index, so a CurrentMenuIndex of 2 gives "3.
                ' Menü-Eintrag".
                MsgBox( _
                    "aktuelles Menü wird deaktiviert!" & vbCrLf & _
                    "aktueller Menütext: " & .CurrentMenuText & vbCrLf & vbCrLf & _
                    "aktuelle Menüposition: " & .CurrentMenuRectangle.Location.ToString _
                        & vbCrLf & "Breite: " & .CurrentMenuRectangle.Width _
                        & " Höhe: " & .CurrentMenuRectangle.Height, _
                    MsgBoxStyle.Information, .CurrentMenuIndex + 1 & ". Menü-Eintrag")
                .Visible = False
                ' Only one index is held as disabled: clicking another entry moves
                ' DisabledMenuIndex to it, and clicking the disabled one again leaves it as it is.
                If .CurrentMenuIndex <> .DisabledMenuIndex Then
                    .DisabledMenuIndex = .CurrentMenuIndex
                Else
                    'entfällt hier, weil nur enabled oder disabled
                End If
                Label1.Visible = False
            End If
        End With
    End Sub

    Private Sub CustomStartMenu1_MouseMove(sender As Object, e As MouseEventArgs) Handles CustomStartMenu1.MouseMove
        With CustomStartMenu1
            Dim xLeft As Integer = .CurrentMenuRectangle.Location.X
            Dim yTop As Integer = .CurrentMenuRectangle.Location.Y
            ' Unless the current rectangle lies at a positive X and a positive Y, it is treated as
            ' no entry under the pointer, and the label is hidden.
            If xLeft > 0 And yTop > 0 Then
                Dim msg As String = "aktueller Menü-Text: " & .CurrentMenuText & vbCrLf _
                    & "aktueller Menü-Index: " & .CurrentMenuIndex & vbCrLf & vbCrLf _
                    & "aktuelle Menü-Position: " & .CurrentMenuRectangle.Location.ToString _
                        & vbCrLf & "Breite: " & .CurrentMenuRectangle.Width _
                        & " Höhe: " & .CurrentMenuRectangle.Height
                ' The exit note takes precedence over the disabled note, so an exit entry never
                ' shows as disabled here.
                If .CurrentMenuText = "Beenden!" Then
                    msg = "Beendet das Programm!" & vbCrLf & msg
                ElseIf .CurrentMenuIndex = .DisabledMenuIndex Then
                    msg = "Menü-Eintrag ist deaktiviert!" & vbCrLf & msg
                End If
                Label1.Text = msg
                ' The label sits one pixel right of the menu, level with the hovered entry: a menu
                ' at (10, 50) with width 200 and an entry at Y 40 puts it at (211, 90).
                Label1.Location = New Point(.Location.X + .Width + 1, .Location.Y + yTop)
                Label1.Visible = True
            Else
                Label1.Visible = False
            End If
        End With
    End Sub

    Private Sub CustomStartMenu1_TopAreaImageClick(sender As Object, e As EventArgs) Handles CustomStartMenu1.TopAreaImageClick
        ' Clicking the top-area image shows the current date and time, then dismisses the menu and
        ' label like the other actions.
        MsgBox("aktuelles Datum mit Uhrzeit:" & vbCrLf & Date.Now _
               , MsgBoxStyle.Information, "Datum und Uhrzeit")
        CustomStartMenu1.Visible = False
        Label1.Visible = False
    End Sub

End Class

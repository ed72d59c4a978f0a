' Part of the PowerPoint stand-in program: its window. It shows the command bars (the menu bar with its popups, the
' visible toolbars, the bottom bars with an edit box's text) and the active presentation's slides; a click on a
' button runs CommandBarButton.Execute, which raises its Click event. It redraws when the bars or presentations change.
Imports System.IO
Imports Microsoft.Office.Core
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

Public Class HostWindow
    Inherits Form

    Private ReadOnly App As PowerPoint.Application
    Private ReadOnly MenuBar As New MenuStrip With {.Dock = DockStyle.Top}
    Private ReadOnly TopBars As New ToolStripPanel With {.Dock = DockStyle.Top}
    Private ReadOnly BottomBars As New ToolStripPanel With {.Dock = DockStyle.Bottom}
    Private ReadOnly SlideView As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
    ' The edit boxes on show, with what each shows, so that a new status text needs no rebuilding.
    Private ReadOnly EditBoxes As New Dictionary(Of ToolStripLabel, CommandBarComboBox)
    Private BarsLayout As String = ""
    Private BarsPending, SlidesPending, Detached As Boolean

    Public Sub New(ByVal App As PowerPoint.Application)
        Me.App = App
        Text = App.Name
        Size = New Size(1000, 720)
        Controls.Add(SlideView)
        Controls.Add(BottomBars)
        Controls.Add(TopBars)
        Controls.Add(MenuBar)
        MainMenuStrip = MenuBar
        AddHandler App.CommandBars.OnUpdate, AddressOf BarsChanged
        AddHandler App.PresentationOpen, AddressOf PresentationsChanged
        AddHandler App.NewPresentation, AddressOf PresentationsChanged
        AddHandler App.PresentationSave, AddressOf PresentationsChanged
        AddHandler App.PresentationClose, AddressOf PresentationsChanged
        Dim File As CommandBarPopup = CType(App.CommandBars.ActiveMenuBar.FindControl(MsoControlType.msoControlPopup, 30002), CommandBarPopup)
        AddHandler CType(File.CommandBar.FindControl(, 23), CommandBarButton).Click, AddressOf FileOpen
        AddHandler CType(File.CommandBar.FindControl(, 106), CommandBarButton).Click, Sub() App.ActivePresentation.Close()
        AddHandler CType(File.CommandBar.FindControl(, 3), CommandBarButton).Click, Sub() App.ActivePresentation.Save()
        AddHandler CType(File.CommandBar.FindControl(, 748), CommandBarButton).Click, AddressOf FileSaveAs
        AddHandler CType(File.CommandBar.FindControl(, 752), CommandBarButton).Click, Sub() Close()
        ShowBars()
        ShowSlides()
    End Sub

    ''' <summary>Stops redrawing, for the add-in's shutdown.</summary>
    Public Sub Detach()
        Detached = True
        RemoveHandler App.CommandBars.OnUpdate, AddressOf BarsChanged
    End Sub

    Private Sub BarsChanged()
        If BarsPending OrElse Detached Then Exit Sub
        BarsPending = True
        Later(Sub()
                  BarsPending = False
                  ShowBars()
              End Sub)
    End Sub

    Private Sub PresentationsChanged(ByVal Pres As PowerPoint.Presentation)
        If SlidesPending OrElse Detached Then Exit Sub
        SlidesPending = True
        Later(Sub()
                  SlidesPending = False
                  ShowSlides()
              End Sub)
    End Sub

    ' Before the window has a handle, the work is done when it gets one.
    Private Sub Later(ByVal Work As MethodInvoker)
        If IsHandleCreated Then
            BeginInvoke(Work)
        Else
            AddHandler HandleCreated, Sub() BeginInvoke(Work)
        End If
    End Sub

    ''' <summary>Rebuilds the bars when their layout changed; otherwise only the edit boxes' texts are brought up to date.</summary>
    Private Sub ShowBars()
        Dim NewLayout As String = Describe()
        If NewLayout = BarsLayout Then
            For Each Pair As KeyValuePair(Of ToolStripLabel, CommandBarComboBox) In EditBoxes
                Pair.Key.Text = Pair.Value.Text
            Next
            Exit Sub
        End If
        BarsLayout = NewLayout
        EditBoxes.Clear()
        MenuBar.Items.Clear()
        AddItems(MenuBar.Items, App.CommandBars.ActiveMenuBar.Controls, True)
        TopBars.Controls.Clear()
        BottomBars.Controls.Clear()
        Dim Row As Integer = 0
        For Each Bar As CommandBar In App.CommandBars
            If Bar Is App.CommandBars.ActiveMenuBar OrElse Not Bar.Visible Then Continue For
            Dim Strip As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Text = Bar.Name}
            AddItems(Strip.Items, Bar.Controls, False)
            ' Only bottom bars go to the bottom; left, right and floating bars are all stacked at
            ' the top here, unlike Office, which docks left and right bars at those sides and
            ' floats floating ones.
            If Bar.Position = MsoBarPosition.msoBarBottom Then
                BottomBars.Join(Strip)
            Else
                TopBars.Join(Strip, Row)
                Row += 1
                Bar.RowIndex = Row
            End If
            Bar.Top = Strip.Top
            Bar.Left = Strip.Left
        Next
    End Sub

    Private Sub AddItems(ByVal Items As ToolStripItemCollection, ByVal Controls As CommandBarControls, ByVal InMenu As Boolean)
        For Each Control As CommandBarControl In Controls
            If Not Control.Visible Then Continue For
            If Control.BeginGroup AndAlso Items.Count > 0 Then Items.Add(New ToolStripSeparator)
            If TypeOf Control Is CommandBarPopup Then
                Dim Popup As ToolStripDropDownItem = If(InMenu, CType(New ToolStripMenuItem(Control.Caption), ToolStripDropDownItem), New ToolStripDropDownButton(Control.Caption))
                AddItems(Popup.DropDownItems, CType(Control, CommandBarPopup).Controls, True)
                Items.Add(Popup)
            ElseIf TypeOf Control Is CommandBarComboBox Then
                Dim Box As CommandBarComboBox = CType(Control, CommandBarComboBox)
                ' An edit box shows as a label with its text, so nothing can be typed into it,
                ' unlike Office, where the user can edit the box's text.
                Dim Label As New ToolStripLabel(Box.Text) With {.ToolTipText = Box.Caption, .TextAlign = ContentAlignment.MiddleLeft}
                If Box.Width > 0 Then
                    Label.AutoSize = False
                    Label.Width = Box.Width
                End If
                EditBoxes.Add(Label, Box)
                Items.Add(Label)
            Else
                Dim Button As CommandBarButton = CType(Control, CommandBarButton)
                Dim Item As ToolStripItem = If(InMenu, CType(New ToolStripMenuItem(Button.Caption), ToolStripItem), New ToolStripButton(Button.Caption))
                Item.ToolTipText = Button.DescriptionText
                AddHandler Item.Click, Sub() PowerPointHost.Guarded(AddressOf Button.Execute)
                Items.Add(Item)
            End If
        Next
    End Sub

    ' What the bars look like, less the edit boxes' texts.
    Private Function Describe() As String
        Dim Text As New System.Text.StringBuilder
        For Each Bar As CommandBar In App.CommandBars
            Text.Append("[" & Bar.Name & "|" & Bar.Visible & "|" & CInt(Bar.Position))
            DescribeControls(Bar.Controls, Text)
            Text.Append("]")
        Next
        Return Text.ToString()
    End Function

    Private Sub DescribeControls(ByVal Controls As CommandBarControls, ByVal Text As System.Text.StringBuilder)
        For Each Control As CommandBarControl In Controls
            Text.Append("(" & Control.GetHashCode() & "|" & Control.Caption & "|" & Control.Visible & "|" & Control.BeginGroup & "|" & Control.Width)
            If TypeOf Control Is CommandBarPopup Then DescribeControls(CType(Control, CommandBarPopup).Controls, Text)
            Text.Append(")")
        Next
    End Sub

    ''' <summary>The active presentation's name in the title and its slides as pictures.</summary>
    Private Sub ShowSlides()
        SlideView.Controls.Clear()
        Dim Pres As PowerPoint.Presentation = Nothing
        Try
            Pres = App.ActivePresentation
        Catch ex As InvalidOperationException
        End Try
        Text = App.Name & If(Pres Is Nothing, "", " - [" & Pres.Name & "]")
        If Pres Is Nothing Then Exit Sub
        Dim Picture As String = Path.GetTempFileName()
        Try
            Dim Height As Integer = CInt(240 * Pres.PageSetup.SlideHeight / Pres.PageSetup.SlideWidth)
            ' Each slide shows as a fixed 240-pixel-wide picture, unlike PowerPoint, whose slides
            ' can be edited in its window.
            For i As Integer = 1 To Pres.Slides.Count
                Pres.Slides(i).Export(Picture, "png", 240, Height)
                Dim Bytes As Byte() = File.ReadAllBytes(Picture)
                SlideView.Controls.Add(New PictureBox With {.Size = New Size(240, Height), .Margin = New Padding(12),
                                                            .Image = Image.FromStream(New MemoryStream(Bytes))})
            Next
        Finally
            File.Delete(Picture)
        End Try
    End Sub

    Private Sub FileOpen(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Using Dialog As New OpenFileDialog With {.Filter = "Presentations (*.ppt;*.pps)|*.ppt;*.pps|All files (*.*)|*.*"}
            If Dialog.ShowDialog(Me) = DialogResult.OK Then App.Presentations.Open(Dialog.FileName)
        End Using
    End Sub

    Private Sub FileSaveAs(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Dim Pres As PowerPoint.Presentation = App.ActivePresentation
        ' Save As offers only the .ppt type here, unlike PowerPoint, which offers several file
        ' types to save in.
        Using Dialog As New SaveFileDialog With {.Filter = "Presentations (*.ppt)|*.ppt", .FileName = Pres.Name}
            If Dialog.ShowDialog(Me) = DialogResult.OK Then Pres.SaveAs(Dialog.FileName)
        End Using
    End Sub

End Class

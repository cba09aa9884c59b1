Partial Friend Class TabBar

    ''' <summary>The tab rectangles, one per page; empty for a page scrolled out of view.</summary>
    Private m_Rects As New List(Of Rectangle)
    ''' <summary>
    ''' Set by CalculateTabSize when a tab at or after the offset does not fit before the buttons;
    ''' MovePageRight scrolls only while it is True, and it enables the right button.
    ''' </summary>
    Private m_blnOverflow As Boolean = False

    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        toolTip = New ToolTip(components)
        imageList = New ImageList(components)
        Me.Height = 25
        Me.BackColor = ColorBar
    End Sub

    ''' <summary>Creates the left, right and close buttons at the bar's right end.</summary>
    Private Sub InitControls()
        ' The three buttons must exist before PlaceButtons runs; until then the m_pbLeft checks in
        ' CalculateTabSize and OnResize skip the button work.
        m_pbLeft = New PBLeftTab
        m_pbRight = New PBRightTab
        m_pbClose = New PBCloseTab
        For Each pb As PBButton In New PBButton() {m_pbLeft, m_pbRight, m_pbClose}
            pb.BackColor = ColorPage
            AddHandler pb.Paint, AddressOf PaintButton
            Me.Controls.Add(pb)
        Next
        AddHandler m_pbLeft.Click, AddressOf m_pbLeft_Click
        AddHandler m_pbRight.Click, AddressOf m_pbRight_Click
        AddHandler m_pbClose.Click, AddressOf m_pbClose_Click
        PlaceButtons()
    End Sub

    Private Sub PaintButton(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' One Paint handler serves all three buttons; the glyph depends on which button raised the
        ' event, and any other sender draws "x".
        Dim glyph As String = If(sender Is m_pbLeft, "<", If(sender Is m_pbRight, ">", "x"))
        ' A disabled button draws in the border colour; for example, the left button is disabled
        ' at offset 0.
        Dim color As Color = If(DirectCast(sender, Control).Enabled, ColorPageText, ColorPageBorder)
        TextRenderer.DrawText(e.Graphics, glyph, Me.Font, DirectCast(sender, Control).ClientRectangle, color)
    End Sub

    Private Sub PlaceButtons()
        ' The top centres a 16-pixel button: with Height 25 it is (25 - 16) \ 2 = 4.
        Dim top As Integer = (Me.Height - 16) \ 2
        ' The buttons sit inside the last WidthButtonsAll pixels: left at the start, right
        ' WidthClose further on, and close in the last WidthClose pixels.
        m_pbLeft.Location = New Point(Me.Width - WidthButtonsAll + 1, top)
        m_pbRight.Location = New Point(Me.Width - WidthButtonsAll + 1 + WidthClose, top)
        m_pbClose.Location = New Point(Me.Width - WidthClose + 1, top)
    End Sub

    ''' <summary>Closes the selected page.</summary>
    Private Sub m_pbClose_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The selected page is removed through Pages, and CloseClicked is raised even when no page
        ' is selected.
        If m_TabPanel.SelectedIndex >= 0 Then Pages.RemoveAt(m_TabPanel.SelectedIndex)
        RaiseEvent CloseClicked(Me, EventArgs.Empty)
    End Sub

    Private Sub OnMoveLeftClicked()
        RaiseEvent MoveLeftClicked(Me, EventArgs.Empty)
    End Sub

    Private Sub OnMoveRightClicked()
        RaiseEvent MoveRightClicked(Me, EventArgs.Empty)
    End Sub

    Private Sub MovePageLeft()
        ' The offset never goes below 0, and CalculateTabSize clamps it again in any case.
        If m_nOffsetTab > 0 Then
            m_nOffsetTab -= 1
            CalculateTabSize()
        End If
    End Sub

    Private Sub MovePageRight()
        If m_blnOverflow Then
            m_nOffsetTab += 1
            CalculateTabSize()
        End If
    End Sub

    ''' <summary>
    ''' Lays the tabs out from the first one scrolled into view: each as wide as its title in its
    ''' font, at most MaxPageWidth; the tabs that pass the buttons overflow.
    ''' </summary>
    Friend Sub CalculateTabSize()
        m_Rects.Clear()
        ' The offset is kept within 0 to Count - 1; with no pages Min gives -1 and Max raises it
        ' to 0.
        m_nOffsetTab = Math.Max(0, Math.Min(m_nOffsetTab, Pages.Count - 1))
        Dim x As Integer = 2
        Dim right As Integer = Me.Width - WidthButtonsAll
        m_blnOverflow = False
        For i As Integer = 0 To Pages.Count - 1
            Dim page As TabPanelPage = Pages.Page(i)
            Dim font As Font = If(i = m_TabPanel.SelectedIndex, m_FontActive, m_FontNormal)
            page.WidthText = TextRenderer.MeasureText(page.Text, font).Width
            ' Each tab is its title width plus 12 pixels of padding, capped: a 80-pixel title
            ' gives 92; with a cap of 100, a 120-pixel title gives 100 and ShowToolTip is set.
            Dim width As Integer = Math.Min(page.WidthText + 12, m_MaxPageWidth)
            Dim rect As Rectangle = Rectangle.Empty
            ' Pages before the offset get Rectangle.Empty and take no room. After one tab
            ' overflows, x is already past right, so every later tab overflows too: with right
            ' 400, x 350 and width 92, 442 > 400 and x becomes 444.
            If i >= m_nOffsetTab Then
                If x + width > right Then m_blnOverflow = True Else rect = New Rectangle(x, 3, width, Me.Height - 3)
                x += width + 2
            End If
            m_Rects.Add(rect)
            ' Border and Selected are written back to each page, and empty for a page out of view.
            page.Border = rect
            page.Selected = (i = m_TabPanel.SelectedIndex)
            page.ShowToolTip = (page.WidthText + 12 > m_MaxPageWidth)
        Next
        If m_pbLeft IsNot Nothing Then
            m_pbLeft.Enabled = m_nOffsetTab > 0
            m_pbRight.Enabled = m_blnOverflow
        End If
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.Clear(ColorBar)
        ' Min guards against Pages having changed since the last layout filled m_Rects.
        For i As Integer = 0 To Math.Min(m_Rects.Count, Pages.Count) - 1
            If m_Rects(i).IsEmpty Then Continue For
            Dim active As Boolean = (i = m_TabPanel.SelectedIndex)
            ' A new brush and pen are made for each tab, and Using disposes them.
            Using brush As New SolidBrush(If(active, ColorPageActive, ColorPage)), pen As New Pen(ColorPageBorder)
                e.Graphics.FillRectangle(brush, m_Rects(i))
                e.Graphics.DrawRectangle(pen, m_Rects(i))
            End Using
            TextRenderer.DrawText(e.Graphics, Pages.Page(i).Text, If(active, m_FontActive, m_FontNormal), m_Rects(i), _
                If(active, ColorPageTextActive, ColorPageText), TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
        Next
    End Sub

    ''' <summary>The page under the point, or -1.</summary>
    Private Function PageAt(ByVal pt As Point) As Integer
        For i As Integer = 0 To m_Rects.Count - 1
            ' An empty rectangle contains no point, so tabs scrolled out of view are never hit.
            If m_Rects(i).Contains(pt) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>A click on a tab selects it.</summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim index As Integer = PageAt(e.Location)
        If index >= 0 Then m_TabPanel.SelectedIndex = index
    End Sub

    ''' <summary>A tab whose title is cut shows it whole as a tooltip.</summary>
    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim index As Integer = PageAt(e.Location)
        ' The tooltip text is set only when the mouse enters a different tab or leaves all tabs,
        ' where it is cleared to "".
        If index <> m_nMouseInPage Then
            m_nMouseInPage = index
            toolTip.SetToolTip(Me, If(index >= 0, Pages.Page(index).Text, ""))
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        ' Before InitControls has run there are no buttons to place.
        If m_pbLeft IsNot Nothing Then
            PlaceButtons()
            CalculateTabSize()
        End If
    End Sub

End Class

Partial Public Class TabPanel

    ''' <summary>Shows the selected page's form in the host panel, then raises SelectedPageChanged.</summary>
    Protected Overridable Sub OnSelectedPageChanged(ByVal sender As Object, ByVal e As EventArgs)
        For i As Integer = 0 To m_Pages.Count - 1
            Dim ctrl As Control = TryCast(m_Pages.Page(i).PageForm, Control)
            If ctrl IsNot Nothing Then ctrl.Visible = (i = m_nIndexSelected)
        Next
        RaiseEvent SelectedPageChanged(sender, e)
    End Sub

    ''' <summary>
    ''' A new page's form goes into the host panel and the page is selected; a form that closes
    ''' takes its page with it.
    ''' </summary>
    Friend Sub PageAdded(ByVal page As TabPanelPage)
        page.TabPanel = Me
        AddHandler page.TitleChanged, AddressOf TitleChanged
        Dim frm As Form = TryCast(page.PageForm, Form)
        If frm IsNot Nothing Then
            frm.TopLevel = False
            frm.FormBorderStyle = FormBorderStyle.None
            AddHandler frm.FormClosed, Sub(sender As Object, e As FormClosedEventArgs) m_Pages.RemovePage(page)
        End If
        Dim ctrl As Control = TryCast(page.PageForm, Control)
        If ctrl IsNot Nothing Then
            ctrl.Dock = DockStyle.Fill
            m_HostPanel.Controls.Add(ctrl)
            ctrl.Show()
        End If
        m_nIndexSelected = -2
        SelectedPage = page
    End Sub

    ''' <summary>The page at the index has left: a neighbour is selected.</summary>
    Friend Sub PageRemoved(ByVal index As Integer)
        If index < m_nIndexSelected OrElse m_nIndexSelected >= m_Pages.Count Then
            m_nIndexSelected -= 1
        End If
        Dim selected As Integer = m_nIndexSelected
        m_nIndexSelected = -2
        SelectedIndex = selected
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        If m_HostPanel IsNot Nothing Then
            m_HostPanel.SetBounds(0, m_TabBar.Height, Me.ClientSize.Width, Math.Max(0, Me.ClientSize.Height - m_TabBar.Height))
        End If
    End Sub

End Class

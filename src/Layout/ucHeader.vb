Namespace Layout

    ''' <summary>
    ''' Kopfzeile eines Plug-Ins: Titel, Berichte- und Hilfe-Schaltfläche.
    ''' </summary>
    Public Class ucHeader
        Inherits UserControl

        ''' <summary>
        ''' Fills whatever width the two right-docked buttons leave.
        ''' </summary>
        Private ReadOnly lblTitle As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft, .ForeColor = Color.White,
                                                     .Font = New Font(SystemFonts.DefaultFont.FontFamily, 14, FontStyle.Bold)}
        Private ReadOnly cmdReports As New Button With {.Text = "Berichte...", .Dock = DockStyle.Right, .Width = 90, .BackColor = SystemColors.Control}
        Private ReadOnly cmdHelp As New Button With {.Text = "Hilfe", .Dock = DockStyle.Right, .Width = 60, .BackColor = SystemColors.Control}

        ''' <summary>
        ''' Host code subscribes to these events instead of reaching the private buttons.
        ''' </summary>
        Public Event HelpClicked As EventHandler
        Public Event ReportClicked As EventHandler

        Public Sub New()
            ' The accent color is read once here, so a later theme change does not recolor an
            ' existing header.
            BackColor = ISH.ISH_Theming.Theming.CurrentTheme.AccentColor
            Height = 40
            Controls.Add(lblTitle)
            Controls.Add(cmdReports)
            ' Help is added last and so is docked first, which places it at the far right with
            ' Berichte to its left.
            Controls.Add(cmdHelp)
            ' Clicks are raised again with the header as sender, so handlers never see the inner
            ' buttons.
            AddHandler cmdHelp.Click, Sub(sender, e) RaiseEvent HelpClicked(Me, e)
            AddHandler cmdReports.Click, Sub(sender, e) RaiseEvent ReportClicked(Me, e)
        End Sub

        Public Property Title As String
            Get
                Return lblTitle.Text
            End Get
            Set(value As String)
                lblTitle.Text = value
            End Set
        End Property

        Public Property ShowReports As Boolean
            Get
                ' Visible reads False while the header itself is not shown, even after ShowReports
                ' was set to True. The same holds for ShowHelp.
                Return cmdReports.Visible
            End Get
            Set(value As Boolean)
                cmdReports.Visible = value
            End Set
        End Property

        Public Property ShowHelp As Boolean
            Get
                Return cmdHelp.Visible
            End Get
            Set(value As Boolean)
                cmdHelp.Visible = value
            End Set
        End Property

    End Class

End Namespace

Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports Xunit

''' <summary>
''' Builds the main window the way the program's start does, by calling My.MyApplication's protected
''' OnCreateMainForm through reflection and then reading the protected MainForm property. The tests
''' check the window's state and its menu, toolbar and status texts. They also check that both
''' agenda commands open separate top-level agenda windows and that both exit commands close every
''' open window.
''' </summary>
Public Class MainWindowTests

    ''' <summary>The main window as the program's start makes it, through My.MyApplication, not yet shown.</summary>
    Private Shared Function StartMainWindow() As CALENDARIO.MDIParent1
        FreshDatabase()
        Dim app As New CALENDARIO.My.MyApplication()
        ' OnCreateMainForm only assigns MainForm and does not show it, so a test can inspect the
        ' window before calling Show.
        GetType(CALENDARIO.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim main As Form = CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Form)
        ' Assert.IsType fails unless the form is exactly MDIParent1, and returns it already cast.
        Return Assert.IsType(Of CALENDARIO.MDIParent1)(main)
    End Function

    <Fact>
    Public Sub Start_opens_the_maximized_MDI_container_with_menu_toolbar_and_status()
        Using main As CALENDARIO.MDIParent1 = StartMainWindow()
            ' The state is checked before Show, so it comes from the start-up code and not from
            ' showing the window.
            Assert.Equal(FormWindowState.Maximized, main.WindowState)
            main.Show()
            Assert.True(main.IsMdiContainer)
            Assert.Equal("CALENDARIO - PROGRAMMA PRODOTTO DA : PAOLO ESPOSITO", main.Text)
            Assert.Equal("&File", main.FileMenu.Text)
            Assert.Equal("Agenda", main.AgendaToolStripMenuItem.Text)
            Assert.Equal("E&sci", main.ExitToolStripMenuItem.Text)
            Assert.NotNull(main.AgendaToolStripMenuItem.Image)
            Assert.NotNull(main.NewToolStripButton.Image)
            Assert.Equal("Agenda", main.NewToolStripButton.ToolTipText)
            Assert.Equal("Esci", main.OpenToolStripButton.ToolTipText)
            Assert.Equal("Stato", main.ToolStripStatusLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Agenda_menu_and_Nuova_button_each_open_a_new_top_level_agenda_window()
        Using main As CALENDARIO.MDIParent1 = StartMainWindow()
            main.Show()
            main.AgendaToolStripMenuItem.PerformClick()
            main.NewToolStripButton.PerformClick()
            ' Application.OpenForms also holds the main window, so only the Form1 instances are
            ' counted, one for each command.
            Dim agendas As List(Of CALENDARIO.Form1) = Application.OpenForms.OfType(Of CALENDARIO.Form1)().ToList()
            Assert.Equal(2, agendas.Count)
            For Each agenda As CALENDARIO.Form1 In agendas
                Assert.True(agenda.Visible)
                ' No MdiParent means each agenda is a separate top-level window and not a child
                ' inside the container.
                Assert.Null(agenda.MdiParent)
                ' The agendas are not disposed by the main window's Using block, so each one is
                ' disposed here.
                agenda.Dispose()
            Next
        End Using
    End Sub

    <Theory>
    <InlineData("ExitToolStripMenuItem")>
    <InlineData("OpenToolStripButton")>
    Public Sub Esci_menu_and_Apri_button_end_the_program_closing_its_windows(item As String)
        ' There is no Using block here because the click under test is itself expected to close
        ' every window.
        Dim main As CALENDARIO.MDIParent1 = StartMainWindow()
        main.Show()
        main.AgendaToolStripMenuItem.PerformClick()
        Assert.Equal(2, Application.OpenForms.Count)
        ' The Theory passes a member name. The property is looked up as either public or
        ' non-public and clicked as a plain ToolStripItem, so one body covers both the menu item
        ' and the button.
        CType(GetType(CALENDARIO.MDIParent1).GetProperty(item, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(main), ToolStripItem).PerformClick()
        Assert.Empty(Application.OpenForms)
        ' Takes the quit message that Exit posts, as the program's own loop does, so that it does
        ' not end a later test's message box unseen.
        Application.DoEvents()
    End Sub
End Class

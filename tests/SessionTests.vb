Imports lordania.id
Imports Xunit

''' <summary>
''' Drives the default main form and name dialog through their menu items and checks that
''' WAInstances and the tab captions stay in step. The constructor empties both, since the same
''' default forms are reused by every test.
''' </summary>
Public Class SessionTests
    Private ReadOnly Main As FrmIntances = lordania.id.My.MyProject.Forms.FrmIntances
    Private ReadOnly Dialog As FrmAddIntance = lordania.id.My.MyProject.Forms.FrmAddIntance

    Public Sub New()
        WAInstances.Clear()
        Main.TabControl1.TabPages.Clear()
    End Sub

    ' Clicks a menu item; Add's dialog gets the typed text, then OK or a close.
    Private Sub Click(item As Integer, Optional typed As String = "", Optional ok As Boolean = True)
        Dim answer As EventHandler =
            Sub()
                ' VisibleChanged also fires on hiding, so the dialog is answered only while shown.
                If Not Dialog.Visible Then Return
                ' The text survives because the dialog's OnVisibleChanged clears the box before
                ' raising this event.
                Dialog.TextBox1.Text &= typed
                If ok Then Dialog.AcceptButton.PerformClick() Else Dialog.Close()
            End Sub
        AddHandler Dialog.VisibleChanged, answer
        Main.MenuStrip1.Items(item).PerformClick()
        ' Detached so later clicks, which attach their own answer, don't type or confirm twice.
        RemoveHandler Dialog.VisibleChanged, answer
    End Sub

    Private Sub AssertShown(ParamArray names As String())
        Assert.Equal(names, WAInstances.Select(Function(i) i.Name))
        Assert.Equal(names, Main.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
    End Sub

    <Fact>
    Public Sub AddGivesEachNamedSessionATabAndItsOwnProfile()
        Click(0, "Sales")
        Click(0, "Support")
        ' A duplicate name, an empty name and a closed dialog must all leave the list unchanged.
        Click(0, "Sales")
        Click(0)
        Click(0, "Closed", ok:=False)
        AssertShown("Sales", "Support")
        Assert.Equal("Support", Main.TabControl1.SelectedTab.Text)
        Assert.Equal(WAInstances.Select(Function(i) IO.Path.Combine(Application.StartupPath, "Sessions", i.Name)),
                     WAInstances.Select(Function(i) i.WebView21.CreationProperties.UserDataFolder))
    End Sub

    <Fact>
    Public Sub RemoveDropsTheSelectedSessionAndItsTab()
        ' Remove with no tabs must do nothing.
        Click(1)
        Click(0, "Sales")
        Click(0, "Support")
        Dim sales = WAInstances(0)
        Main.TabControl1.SelectedIndex = 0
        Click(1)
        AssertShown("Support")
        Assert.True(sales.IsDisposed)
    End Sub
End Class

''' <summary>
''' Hosts tabs under a menu: Add calls AddWAInstance, while Remove passes the selected tab's caption
''' to RemoveWAInstance and does nothing without a selection.
''' </summary>
Public Class FrmIntances
    Inherits Form
    Friend TabControl1 As New TabControl With {.Dock = DockStyle.Fill}
    Friend MenuStrip1 As New MenuStrip

    Public Sub New()
        MenuStrip1.Items.Add("Add", Nothing, Sub() AddWAInstance())
        MenuStrip1.Items.Add("Remove", Nothing, Sub() If TabControl1.SelectedTab IsNot Nothing Then RemoveWAInstance(TabControl1.SelectedTab.Text))
        Controls.AddRange({TabControl1, MenuStrip1})
        Text = "lordaniaid"
    End Sub
End Class

''' <summary>
''' Reusable name prompt: each time it becomes visible it resets its result, empties the text box
''' and focuses it. Enter or OK confirms, and InstanceName returns the typed text only after OK,
''' otherwise an empty string.
''' </summary>
Public Class FrmAddIntance
    Inherits Form
    Friend TextBox1 As New TextBox With {.Dock = DockStyle.Top}
    Friend Button1 As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        Controls.AddRange({TextBox1, Button1})
        AcceptButton = Button1
        Text = "Name"
    End Sub

    Public ReadOnly Property InstanceName As String
        Get
            Return If(DialogResult = DialogResult.OK, TextBox1.Text, "")
        End Get
    End Property

    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        If Visible Then
            DialogResult = DialogResult.None
            TextBox1.Clear()
            ActiveControl = TextBox1
        End If
        MyBase.OnVisibleChanged(e)
    End Sub
End Class

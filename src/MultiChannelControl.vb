' Keeps a list of Waintance controls and shows each one on its own tab in FrmIntances.TabControl1,
' using the instance name as the tab's text. Adding shows FrmAddIntance, then creates, initiates
' and stores a new instance before building tabs for any listed instance without one. Removing
' drops the matching tabs first, then takes the instance out of the list and disposes it.
Imports System.Net.Mime.MediaTypeNames
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports Newtonsoft.Json
Imports System.Windows
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports System.Web
Imports System.Web.UI.WebControls

Module MultiChannelControl
    ''' <summary>
    ''' Holds the instance most recently created by AddWAInstance.
    ''' </summary>
    Private WithEvents Instance As Waintance
    Public WAInstances As New List(Of Waintance)
    Public Sub SendMultiChannelBulk()

    End Sub
    ''' <summary>
    ''' Builds a tab only for instances whose name no tab shows yet, so calling it again adds no
    ''' duplicates; the last tab built becomes the selected one.
    ''' </summary>
    Public Sub PopulateIntances()
        For Each i As Waintance In WAInstances
            If Not IsInstanceExsist(i.Name) Then
                Dim NewTabPage As New TabPage
                NewTabPage.Name = i.Name
                NewTabPage.Text = NewTabPage.Name
                i.Visible = True
                NewTabPage.Controls.Add(i)
                i.Dock = DockStyle.Fill

                FrmIntances.TabControl1.TabPages.Add(NewTabPage)
                FrmIntances.TabControl1.SelectedTab = NewTabPage
            End If
        Next
    End Sub
    ''' <summary>
    ''' Matches on tab Text, which PopulateIntances sets equal to the instance name.
    ''' </summary>
    Public Function IsInstanceExsist(ByVal Name As String) As Boolean
        Dim res As Boolean = False
        For Each i As TabPage In FrmIntances.TabControl1.TabPages
            If i.Text = Name Then
                res = True
                Exit For
            End If
        Next
        Return res
    End Function
    Public Sub AddWAInstance()
        FrmAddIntance.ShowDialog()
        ' An empty name, or one already shown, creates nothing and leaves the list and tabs unchanged.
        If Not FrmAddIntance.InstanceName = "" AndAlso Not IsInstanceExsist(FrmAddIntance.InstanceName) Then
            Instance = New Waintance
            Instance.Name = FrmAddIntance.InstanceName
            Instance.Initiate()
            WAInstances.Add(Instance)
            PopulateIntances()
        End If
    End Sub
    Public Sub RemoveWAInstance(ByVal Name As String)
        For Each i As TabPage In FrmIntances.TabControl1.TabPages
            If i.Text = Name Then
                FrmIntances.TabControl1.TabPages.Remove(i)
            End If
        Next
        Dim res As Object = Nothing
        ' Does not stop at the first match, so with duplicate names the last matching instance is
        ' removed.
        For Each i As Waintance In WAInstances
            If i.Name = Name Then
                res = i
            End If
        Next
        WAInstances.Remove(res)
        res.dispose
    End Sub
End Module

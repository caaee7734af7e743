Imports System.Windows.Forms
Imports System.IO
Imports System.Xml
Imports topshelf.Common

''' <summary>
''' Shows the running assembly's version, fills a drop-down with version/path pairs read from a
''' remote XML list, and colours a message by whether the first listed version matches exactly.
''' LoadVersions must succeed and leave index 0 selected before Load compares versions. Clicking
''' download passes the selected item's path to Common.UpdateFromPath and exits the application when
''' that returns True.
''' </summary>
Public Class frmDeviceUpdate
    Implements frmBaseInterface

    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    Public Sub New()

        MyBase.New()

        InitializeComponent()
        ' Runs after InitializeComponent so that the controls and the close-only top menu already
        ' exist when the window is formatted.
        PreFormatWindow(Me, menTop)
    End Sub
    
    Private Sub frmDeviceUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        lblVersion.Text = System.Reflection.Assembly.GetExecutingAssembly.GetName().Version.ToString()

        If LoadVersions() Then
            Dim sel As MyListItem = CType(cbDownloads.SelectedItem, MyListItem)
            If lblVersion.Text = sel.Text Then
                lblVersionMsg.Text = "Your device software is current."
                lblVersionMsg.ForeColor = Color.Green
            Else
                lblVersionMsg.Text = "Your device software is NOT current."
                lblVersionMsg.ForeColor = Color.Red
            End If
        Else
            lblVersionMsg.Text = "Unable to load Versions for Download"
            lblVersionMsg.ForeColor = Color.Red
            btnDownload.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Returns False on an empty list or on any exception, whether from the download, parsing or a
    ''' missing node. Returns True only after at least one item is added and index 0 is selected.
    ''' </summary>
    Private Function LoadVersions() As Boolean
        Try

            Dim xDoc As XmlDocument
            Dim xfiles As XmlNode

            xDoc = New XmlDocument
            xDoc.XmlResolver = Nothing
            xDoc.Load("http://updates.example/update/deviceupdatefiles.xml")
            xfiles = xDoc.SelectSingleNode("files")

            Dim nList As XmlNodeList = xfiles.SelectNodes("file")
            Dim node As XmlNode
            For Each node In nList

                ' A file element without a version or path child throws here, which fails the
                ' whole load through the catch.
                Dim version As String = node.SelectSingleNode("version").InnerText
                Dim path As String = node.SelectSingleNode("path").InnerText

                cbDownloads.Items.Add(New MyListItem(version, path))
            Next

            If cbDownloads.Items.Count > 0 Then
                cbDownloads.SelectedIndex = 0
            Else
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click

        If (cbDownloads.SelectedIndex >= 0) Then

            Dim sel As MyListItem = CType(cbDownloads.SelectedItem, MyListItem)
            If Common.UpdateFromPath(sel.Value) Then
                Application.Exit()
            Else
                ' On a failed update the running version label is blanked.
                lblVersion.Text = ""
            End If

        Else
            MsgBox("Please select a version to download")
        End If
    End Sub
#Region "Navigation"
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Key presses go to the shared handler through the frmBaseInterface cast.
        CallFormKeyDown(CType(Me, frmBaseInterface), e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
#End Region

End Class

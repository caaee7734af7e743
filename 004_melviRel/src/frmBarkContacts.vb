''' <summary>
''' Shows the contact roster as a list and opens a chat window for an online contact. On load, each
''' entry in BarkContactList.Items becomes a BarkListItem row, and the contact's Index is set to
''' that row's position. SetContactStatus later uses that Index to find the row, so changes to the
''' dictionary after load leave rows and indexes out of step. Icon 0 marks online and icon 1 marks
''' offline. Selecting a row opens a modal frmBarkMessage only when both the row's flag and its icon
''' say online.
''' </summary>
Public Class frmBarkContacts
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    Private Delegate Sub SetContactStatusDelegate(ByVal status As Boolean, ByVal contactJid As String)

    ''' <summary>
    ''' Can be called from any thread. Off the UI thread it re-queues itself with BeginInvoke and
    ''' returns at once, without waiting. Unknown JIDs and contacts whose Index was never set by the
    ''' load handler are ignored.
    ''' </summary>
    Public Sub SetContactStatus(ByVal online As Boolean, ByVal contactJid As String)
        If Me.InvokeRequired = True Then
            Dim theDelegate As New SetContactStatusDelegate(AddressOf SetContactStatus)
            Me.BeginInvoke(theDelegate, New Object() {online, contactJid})
        Else
            If BarkContactList.Items.ContainsKey(contactJid) Then
                Dim theContact As BarkContact = BarkContactList.Items(contactJid)
                If theContact.Index.HasValue Then
                    ' Index is the row position assigned at load, so this cast assumes every row
                    ' is a BarkListItem in the same order.
                    Dim theListItem As BarkListItem = CType(Me.contactListView.Items(theContact.Index.Value), BarkListItem)
                    If online = True Then
                        theListItem.ImageIndex = 0
                    Else
                        theListItem.ImageIndex = 1
                    End If
                    ' Both the shared contact and the row are updated, so a reload and the
                    ' selection check agree.
                    theContact.Online = online
                    theListItem.Online = online
                    Me.contactListView.Refresh()
                    Me.contactListView.Update()
                End If
            End If
        End If
    End Sub

    Private Sub frmBarkContacts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)
        Dim index As Integer = 0
        Dim contactKey As String
        Dim contact As BarkContact

        ' Rows are added in key enumeration order, and the counter makes each contact's Index
        ' equal its row position, for example the third key gets Index 2 and row 2.
        For Each contactKey In BarkContactList.Items.Keys
            contact = BarkContactList.Items(contactKey)
            contact.Index = index
            index += 1
            Dim newContactList As New BarkListItem(contact.UserJid, contact.UserNick, contact.Online)
            If newContactList.Online = True Then
                newContactList.ImageIndex = 0
            Else
                newContactList.ImageIndex = 1
            End If
            Me.contactListView.Items.Add(newContactList)
        Next
        ' The list is kept 2 pixels narrower than the form.
        Me.Width = 240
        Me.contactListView.Width = 238
    End Sub

    Private Sub contactListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contactListView.SelectedIndexChanged
        Dim i As Integer
        Dim contact As BarkListItem
        Dim chatWindow As frmBarkMessage
        ' Each selected row is handled in turn, and ShowDialog blocks until that chat window
        ' closes.
        For Each i In contactListView.SelectedIndices
            contact = CType(contactListView.Items(i), BarkListItem)
            ' The row's Online flag and icon are set at load and changed by SetContactStatus.
            If contact.Online = True AndAlso contact.ImageIndex = 0 Then
                chatWindow = New melviRel.frmBarkMessage
                ' The new window is stored on frmSplash before it is shown.
                frmSplash.chatWindow = chatWindow
                chatWindow.SetTitle(contact.Text)
                chatWindow.conJid = contact.Value
                chatWindow.ShowDialog()
            Else
                MessageBox.Show("Contact Not Online")
            End If
        Next
    End Sub

    Private resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBarkContacts))

    ''' <summary>
    ''' Title menu with only a Close button, attached in the constructor after the designer controls
    ''' exist.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    Public Sub New()
        MyBase.New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Key presses go to SystemUtil, which may end in FormEscape.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub


    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Escape handling closes the form.
        Me.Close()
    End Sub

End Class

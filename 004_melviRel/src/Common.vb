Imports System.Reflection

Imports agsXMPP
Imports System.Xml

Imports melviRel.WELMETEC_Warehouse
Imports melviRel.WELMETEC_Update
Imports melviRel.WELMETEC_Parts

''' <summary>
''' Shared helpers used across the app: web service handles, bin validation backed by a one-entry
''' server lookup cache, images built once and cached, storage folder discovery, and the routines
''' that check for, download and record application updates.
''' </summary>
Public Class Common
    ''' <summary>
    ''' Holds the lower-cased name of the last bin the server confirmed, so checking the same bin
    ''' again skips the service call. It starts empty, but empty input is rejected before this
    ''' comparison, so the initial value never produces a match.
    ''' </summary>
    Private Shared strLastSuccessfulWarehouseLocation As String = ""
    ''' <summary>
    ''' Each image field caches a decoded bitmap built on the first call to its Draw method. The
    ''' Draw methods hand out copies, so a caller can dispose its image without touching the cache.
    ''' </summary>
    Private Shared imgLookup, imgRefresh As System.Drawing.Image
    Private Shared imgTopTitle As System.Drawing.Image
    Private Shared imgCloseButton As System.Drawing.Image
    Private Shared imgDoneButton As System.Drawing.Image
    Private Shared imgSaveAndCloseButton As System.Drawing.Image
    Private Shared imgExitButton As System.Drawing.Image
    Private Shared imgLogoutButton As System.Drawing.Image
    Private Shared imgLeaveCompleteButton As System.Drawing.Image
    Private Shared imgLeaveInprogressButton As System.Drawing.Image
    ''' <summary>
    ''' The service proxies stay Nothing until UpdateWS runs. Bin lookups and every update routine
    ''' dereference them, so UpdateWS must be called first.
    ''' </summary>
    Private Shared oUpdate As WELMETEC_Update.Update
    Private Shared oWarehouse As warehouse
    Public Shared oPart As WELMETEC_Parts.parts
    ''' <summary>
    ''' These delegates are bound to the current oPart instance and are also copied into
    ''' PartLookupBox, so every lookup box uses the same part service.
    ''' </summary>
    Public Shared delComplexFilteredPartNumberList As ComplexFilteredPartNumberList
    Public Shared delSimpleFilteredPartNumberList As SimpleFilteredPartNumberList
    Public Shared qtyCharsRemove As String

    Public Shared SplashForm As frmSplash


    ''' <summary>
    ''' Rereads the proxies from WS and rebinds the delegates. AddressOf captures the oPart instance
    ''' at the moment of binding, so after WS changes this must run again or the delegates keep
    ''' calling the previous parts object.
    ''' </summary>
    Public Shared Sub UpdateWS()
        oWarehouse = WS.Warehouse
        oUpdate = WS.Update
        oPart = WS.Parts
        delComplexFilteredPartNumberList = AddressOf oPart.ComplexFilteredPartNumberList
        delSimpleFilteredPartNumberList = AddressOf oPart.SimpleFilteredPartNumberList
        System.Windows.Forms.PartLookupBox.delComplexFilteredPartNumberList = delComplexFilteredPartNumberList
        System.Windows.Forms.PartLookupBox.delSimpleFilteredPartNumberList = delSimpleFilteredPartNumberList
    End Sub

    ''' <summary>
    ''' Checks the bin text against the WHName column of the dataset's first table and falls back to
    ''' the server through the cache. It returns True when the name is in the local list, or when
    ''' there is no usable local list and the server knows it, or when only the server knows it and
    ''' the user accepts the override. Errors go to the label, or to a message box when the label is
    ''' Nothing.
    ''' </summary>
    Public Shared Function ValidateWHLocation(ByVal txtWHSLocation As TextBox, _
                                          ByVal dsWHLocations As DataSet, _
                                          ByVal lblMessage As Label) As Boolean
        Dim dv As New DataView

        ' With no local list, the server answer decides alone and no override is offered. The same
        ' holds for a dataset with no tables or an empty first table below.
        If dsWHLocations Is Nothing Then
            If CachedWarehouseLocationExists(txtWHSLocation.Text) = False Then
                ShowErrorMessage("Bin does not exist", lblMessage)
                Return False
            Else
                Return True
            End If
        End If
        If dsWHLocations.Tables.Count < 1 Then
            If CachedWarehouseLocationExists(txtWHSLocation.Text) = False Then
                ShowErrorMessage("Bin does not exist", lblMessage)
                Return False
            Else
                Return True
            End If
        End If

        If dsWHLocations.Tables(0).Rows.Count < 1 Then
            If CachedWarehouseLocationExists(txtWHSLocation.Text) = True Then
                Return True
            Else
                ShowErrorMessage("Bin does not exist", lblMessage)
                Return False
            End If
        End If

        ' DefaultView belongs to the table and is shared with anything bound to it. That is why
        ' each exit path below resets RowFilter to leave the view unfiltered.
        dv = dsWHLocations.Tables(0).DefaultView

        ' Doubling single quotes escapes them inside the filter literal: O'Neil becomes 'O''Neil'.
        ' Case sensitivity follows the table's CaseSensitive setting.
        dv.RowFilter = "WHName='" & txtWHSLocation.Text.Replace("'", "''") & "'"
        If dv.Count > 0 Then
            dv.RowFilter = ""
            Return True
        Else
            'make sure it is does not exists in the database as well
            If CachedWarehouseLocationExists(txtWHSLocation.Text) = False Then
                ShowErrorMessage("Bin does not exist", lblMessage)
                dv.RowFilter = ""
                ' Selecting the text lets the operator scan or type over the rejected value at
                ' once.
                txtWHSLocation.SelectAll()
                txtWHSLocation.Focus()
                Return False
            Else
                ' The bin exists on the server but is missing from the local list. The user may
                ' accept it anyway, and the sound draws attention to the prompt.
                SystemUtil.PlaySound(BAD_SOUND)
                Dim result As MsgBoxResult = CustomYesNoMessageBox.Show(Nothing, "Invalid Bin. Override?")
                If result = MsgBoxResult.Yes Then
                    dv.RowFilter = ""
                    Return True
                Else
                    ShowErrorMessage("Invalid Bin", lblMessage)
                    dv.RowFilter = ""
                    txtWHSLocation.SelectAll()
                    txtWHSLocation.Focus()
                    Return False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns False for empty input without a service call. It matches the last confirmed bin
    ''' case-insensitively, and otherwise asks the warehouse service. Only successes are cached, and
    ''' only one at a time, so a repeated miss calls the service every time.
    ''' </summary>
    Private Shared Function CachedWarehouseLocationExists(ByVal strWarehouseName As String) As Boolean
        ' In VB a Nothing string compares equal to "", so Nothing input also returns False here
        ' instead of reaching ToLower.
        If strWarehouseName = "" Or strWarehouseName Is Nothing Then
            Return False
        ElseIf strWarehouseName.ToLower = strLastSuccessfulWarehouseLocation.ToLower Then
            Return True
        Else
            ' ok, so it wasn't the last successful one looked up. Let's search the database now.
            If CBool(oWarehouse.WarehouseLocationExists(strWarehouseName)) = True Then
                strLastSuccessfulWarehouseLocation = strWarehouseName.ToLower
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Without a label the message is modal. With a label the text turns red and the error sound
    ''' plays; the sound is played only on the label path.
    ''' </summary>
    Private Shared Sub ShowErrorMessage(ByVal strMessage As String, ByVal lblMessage As Label)
        If lblMessage Is Nothing Then
            MsgBox(strMessage, MsgBoxStyle.Exclamation)
        Else
            lblMessage.Text = strMessage
            lblMessage.ForeColor = LabelColor.RED
            SystemUtil.PlaySound(BAD_SOUND)
        End If
    End Sub

    ''' <summary>
    ''' On the first call it loads the embedded icon and composites it onto a 23x23 button face: a
    ''' control-coloured fill, a one-pixel black frame, and the icon drawn inset by 3 pixels with
    ''' white made transparent. The cache field is then replaced by the composite.
    ''' </summary>
    Public Shared Function DrawLookup() As System.Drawing.Image
        If imgLookup Is Nothing Then
            imgLookup = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.Search.gif"))

            Dim backB As Bitmap
            Dim g As Graphics

            Dim imgAttributes As New System.Drawing.Imaging.ImageAttributes()
            Dim sb As SolidBrush

            Dim w, h, sx, sy As Integer

            ' A key range of white to white makes exactly the pure white source pixels
            ' transparent, so the control colour shows through.
            imgAttributes.SetColorKey(Color.White, Color.White)
            w = 22
            h = 22

            sx = 16
            sy = 16
            Const borderT As Integer = 3

            ' The frame lines run to coordinate w, which is 22, so the bitmap needs w+1 = 23
            ' pixels for that last row and column to land inside it.
            backB = New Bitmap(w + 1, h + 1)
            g = Graphics.FromImage(backB)

            sb = New SolidBrush(System.Drawing.SystemColors.Control)

            Dim pn As New Pen(Color.Black)

            g.FillRectangle(sb, 0, 0, w, h)
            g.DrawLine(pn, 0, 0, w, 0)
            g.DrawLine(pn, 0, 0, 0, h)
            g.DrawLine(pn, w, 0, w, h)
            g.DrawLine(pn, 0, h, w, h)

            ' Worked: w = 22 and borderT = 3 give a rectangle at (3,3) of size 22-6 = 16 by 16.
            ' That equals the 16x16 source area, so a 16-pixel icon is drawn without scaling.
            Dim destRect As New Rectangle(borderT, borderT, w - (2 * borderT), h - (2 * borderT))

            ' Only the top-left 16x16 pixels of the source image are used, whatever its actual
            ' size.
            g.DrawImage(imgLookup, destRect, 0, 0, sx, sy, GraphicsUnit.Pixel, imgAttributes)
            ' From here on the cache holds the finished button face rather than the raw icon, so
            ' later calls skip all of the drawing above.
            imgLookup = backB
        End If

        ' A fresh copy on each call keeps the cached bitmap private to this class.
        Return New Bitmap(imgLookup)
    End Function

    ''' <summary>
    ''' Builds the same 23x23 framed button face as DrawLookup, using the reload icon. Any change to
    ''' the frame or inset has to be made in both methods to keep the buttons alike.
    ''' </summary>
    Public Shared Function DrawRefresh() As System.Drawing.Image
        If imgRefresh Is Nothing Then
            imgRefresh = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.Reload.gif"))

            Dim backB As Bitmap
            Dim g As Graphics

            Dim imgAttributes As New System.Drawing.Imaging.ImageAttributes()
            Dim sb As SolidBrush

            Dim w, h, sx, sy As Integer

            imgAttributes.SetColorKey(Color.White, Color.White)
            w = 22
            h = 22

            sx = 16
            sy = 16
            Const borderT As Integer = 3

            backB = New Bitmap(w + 1, h + 1)
            g = Graphics.FromImage(backB)

            sb = New SolidBrush(System.Drawing.SystemColors.Control)

            Dim pn As New Pen(Color.Black)

            g.FillRectangle(sb, 0, 0, w, h)
            g.DrawLine(pn, 0, 0, w, 0)
            g.DrawLine(pn, 0, 0, 0, h)
            g.DrawLine(pn, w, 0, w, h)
            g.DrawLine(pn, 0, h, w, h)

            Dim destRect As New Rectangle(borderT, borderT, w - (2 * borderT), h - (2 * borderT))

            g.DrawImage(imgRefresh, destRect, 0, 0, sx, sy, GraphicsUnit.Pixel, imgAttributes)
            imgRefresh = backB
        End If

        Return New Bitmap(imgRefresh)
    End Function

    ''' <summary>
    ''' Loads the embedded image on first use and returns a copy each time. The button methods that
    ''' follow work the same way.
    ''' </summary>
    Public Shared Function DrawTopMenu() As System.Drawing.Image
        If imgTopTitle Is Nothing Then
            imgTopTitle = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.TopNavBar.gif"))
        End If

        Return New Bitmap(imgTopTitle)
    End Function

    Public Shared Function DrawCloseButton() As System.Drawing.Image
        If imgCloseButton Is Nothing Then
            imgCloseButton = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.Close.gif"))
        End If

        Return New Bitmap(imgCloseButton)
    End Function
    Public Shared Function DrawLeaveCompleteButton() As System.Drawing.Image
        If imgLeaveCompleteButton Is Nothing Then
            imgLeaveCompleteButton = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.LeaveComplete.gif"))
        End If

        Return New Bitmap(imgLeaveCompleteButton)
    End Function
    Public Shared Function DrawLeaveInprogressButton() As System.Drawing.Image
        If imgLeaveInprogressButton Is Nothing Then
            imgLeaveInprogressButton = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.LeaveInprogress.gif"))
        End If

        Return New Bitmap(imgLeaveInprogressButton)
    End Function
    Public Shared Function DrawDoneButton() As System.Drawing.Image
        If imgDoneButton Is Nothing Then
            imgDoneButton = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.Done.gif"))
        End If

        Return New Bitmap(imgDoneButton)
    End Function

    Public Shared Function DrawSaveAndCloseButton() As System.Drawing.Image
        If imgSaveAndCloseButton Is Nothing Then
            imgSaveAndCloseButton = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.SaveClose.gif"))
        End If

        Return New Bitmap(imgSaveAndCloseButton)
    End Function
    Public Shared Function DrawExitButton() As System.Drawing.Image
        If imgExitButton Is Nothing Then
            imgExitButton = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.Exit.gif"))
        End If

        Return New Bitmap(imgExitButton)
    End Function

    Public Shared Function DrawLogoutButton() As System.Drawing.Image
        If imgLogoutButton Is Nothing Then
            imgLogoutButton = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.Logout.gif"))
        End If

        Return New Bitmap(imgLogoutButton)
    End Function

    ' Returns the storage directory 
    ' On the Pocket PC, this will be the same as the application directory
    Private Shared _storagePath As String
    ''' <summary>
    ''' Computed once per process and then reused. Every branch of the discovery yields a path
    ''' ending in a backslash, so callers append file names directly, as Update does with the
    ''' version file.
    ''' </summary>
    Public Shared Function GetStorageDirectory() As String
        If _storagePath Is Nothing Then
            _storagePath = InternalGetStorageDirectory()
        End If

        Return _storagePath
    End Function

    ''' <summary>
    ''' Searches root folders in three passes. First it tries folders flagged both Directory and
    ''' Temporary, other than those under \network, stopping at one that holds eTrackVersion.xml or
    ''' host.ini. Next it tries ordinary root folders that hold either marker. Last it falls back to
    ''' an application data subfolder, which it creates if needed.
    ''' </summary>
    Private Shared Function InternalGetStorageDirectory() As String
        Dim root As System.IO.DirectoryInfo = New System.IO.DirectoryInfo("\")

        Dim attr As System.IO.FileAttributes = _
            CType((System.IO.FileAttributes.Directory Or System.IO.FileAttributes.Temporary), System.IO.FileAttributes)

        Dim top, folder As System.IO.DirectoryInfo
        Dim strBuff As String = Nothing

        ' there are long and short file name equivs in the root - filter them out
        For Each folder In root.GetDirectories("*")
            ' Masking with attr and comparing to attr requires both bits.
            ' Directory|Temporary|Hidden passes, while Directory alone fails.
            If (folder.Attributes And attr) = attr Then
                'Not using the network cache
                If folder.FullName.ToLower.StartsWith("\network") = False Then
                    ' This is overwritten for every qualifying folder. If none holds a marker
                    ' file, the last one scanned is kept and the second pass is skipped.
                    strBuff = folder.FullName + "\"
                    ' Check to see if we've found the top level of an SD card
                    If folder.GetFiles("eTrackVersion.xml").Length > 0 OrElse folder.GetFiles("host.ini").Length > 0 Then
                        Exit For
                    End If
                End If
            End If
        Next folder

        ' Now that we know we aren't using the network cache, and don't have an SD card use this code
        If strBuff Is Nothing OrElse strBuff.ToLower = "\network\" Then
            ' Runs only when the first pass kept nothing. Requiring that the two bits are not both
            ' set excludes the folders already scanned above.
            For Each top In root.GetDirectories("*")    ' exclude temp directories
                If (top.Attributes And attr) <> attr Then
                    If top.GetFiles("eTrackVersion.xml").Length > 0 OrElse top.GetFiles("host.ini").Length > 0 Then
                        strBuff = top.FullName + "\"
                        Exit For
                    End If
                End If
            Next top
        End If

        ' if we didn't find app data, just work in our current directory
        If strBuff Is Nothing Then
            ' The subfolder name ends in a separator, so this fallback keeps the
            ' trailing-backslash rule the other branches follow.
            strBuff = GetSpecialFolderPath(OpenNETCF.Environment2.SpecialFolder.ApplicationData)
            strBuff = System.IO.Path.Combine(strBuff, "Northbay\melviRel\")

            If Not System.IO.Directory.Exists(strBuff) Then
                System.IO.Directory.CreateDirectory(strBuff)
            End If
        End If

        Return strBuff
    End Function

    ''' <summary>
    ''' Compares the running assembly's version string with the server's. Any difference, older or
    ''' newer, offers an update. On Yes it removes an old CAB, downloads the new one through
    ''' frmUpdate, launches wceload on it and exits so the installer can replace the running files.
    ''' </summary>
    Public Shared Function Update2()
        Try
            Cursor.Current = Cursors.WaitCursor

            Dim strCurVersion, strSVRVersion As String

            strCurVersion = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
            strSVRVersion = oUpdate.GetLatestVersionNumber
            Cursor.Current = Cursors.Default
            If strCurVersion <> strSVRVersion Then
                If MsgBox(String.Format("Current Version: {0}{1}{1}Server Version: {2}{1}{1}Update?", strCurVersion, vbCrLf, strSVRVersion), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim strFile As String = CStr(GetDownloadFolder() + "\melviRel_WCE4.ARMV4.CAB")
                    If System.IO.File.Exists(strFile) Then
                        System.IO.File.Delete(strFile)
                    End If
                    Dim strUrl As String = oUpdate.GetUrl2
                    ' The Using block disposes the form on every exit path, including an exception
                    ' or the Application.Exit call below.
                    Using frm As New frmUpdate
                        frm.Show()
                        frm.Refresh()
                        frm.DownloadFile(strUrl, 1, 1, strFile)
                        ' The form clears bInProgress when the transfer ends. Pumping messages
                        ' keeps the form painting and responsive meanwhile, and the sleep limits
                        ' polling to about five checks a second.
                        While frm.bInProgress = True
                            Application.DoEvents()
                            System.Threading.Thread.Sleep(200)
                        End While
                        If Not frm.bDownloadCancelled Then
                            MsgBox("Download complete. Click OK to install update.")
                            ' The doubled quotes wrap the CAB path in quotes so a folder name
                            ' containing spaces reaches wceload as one argument.
                            System.Diagnostics.Process.Start("wceload", "/noaskdest /delete 0 """ & strFile & """")
                            Application.Exit()
                        End If
                    End Using
                End If
            Else
                MsgBox("Device is up to date!")
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox("Error Updating: " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Passing Nothing makes the next overload substitute an unseen Label, so status text written
    ''' during the check goes nowhere visible.
    ''' </summary>
    Public Shared Function Update() As Boolean
        Dim ctlMessage As Control = Nothing

        Return Update(ctlMessage)
    End Function
    ''' <summary>
    ''' Takes the first-install path when the stored version file is missing. Otherwise it fetches
    ''' the server manifest, compares the root releaseNumber attributes, and hands off to the
    ''' file-by-file overload only when they differ. The temporary manifest file is removed in every
    ''' case, and errors while deleting it are swallowed.
    ''' </summary>
    Public Shared Function Update(ByRef ctlMessage As Control) As Boolean
        Log.Info("Checking For Updates")

        ' ctlMessage is ByRef, so the caller also gets back the label created here.
        If ctlMessage Is Nothing Then
            ctlMessage = New Label
        End If

        Dim strVersionFile As String = GetStorageDirectory() & "eTrackVersion.xml"
        Log.InfoFormat("Version File Full Path:{0}", strVersionFile)
        ' GetTempFileName creates the empty file immediately, which is why the Finally block
        ' checks for it and deletes it even if the download fails.
        Dim strUpdateFile As String = System.IO.Path.GetTempFileName

        Try
            'If updates have been done before Then
            If System.IO.File.Exists(strVersionFile) = True Then
                Dim strDeviceCode As String = SystemUtil.GetDeviceCode
                'Download file From server
                ctlMessage.Text = "Checking For Updates..."

                Dim bytes() As Byte
                Dim strUpdateDoc As String = oUpdate.GetFile(strDeviceCode, SystemUtil.GetDeviceUID, "")
                Dim oDocServer As New XmlDocument
                Dim oDocClient As New XmlDocument

                Dim xmlSVRNode As XmlNode
                Dim xmlCLINode As XmlNode

                ' The manifest arrives as base64 text. The decoded bytes are written unchanged so
                ' that XmlDocument.Load reads the document's own encoding declaration.
                bytes = System.Convert.FromBase64String(strUpdateDoc)
                Dim fs As System.IO.FileStream = New System.IO.FileStream(strUpdateFile, IO.FileMode.Create, IO.FileAccess.Write)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()


                oDocServer.Load(strUpdateFile)
                oDocClient.Load(strVersionFile)


                Dim dblServer, dblClient As Double

                xmlSVRNode = oDocServer.DocumentElement
                xmlCLINode = oDocClient.DocumentElement

                ' Double.Parse follows the device culture. Only equality is tested, so a server
                ' release lower than the client's also triggers an update: server 1.4 against
                ' client 1.5 proceeds.
                dblServer = Double.Parse(xmlSVRNode.Attributes.ItemOf("releaseNumber").Value)
                dblClient = Double.Parse(xmlCLINode.Attributes.ItemOf("releaseNumber").Value)

                If dblServer = dblClient Then
                    ctlMessage.Text = "No Updates Found."
                    Return False
                End If

                Return Update(ctlMessage, strVersionFile, oDocServer, oDocClient, strDeviceCode)
            Else
                Return FirstUpdate(ctlMessage, strVersionFile)
            End If
        Finally
            Try
                If System.IO.File.Exists(strUpdateFile) = True Then
                    System.IO.File.Delete(strUpdateFile)
                End If
            Catch
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Maps each client destination to its release, both lower-cased. A server file is flagged when
    ''' its destination is missing from that map or its release differs, and it is downloaded only
    ''' if its target folder exists. When anything was flagged, the server manifest becomes the new
    ''' version file and True is returned; otherwise the form closes and False is returned.
    ''' </summary>
    Public Shared Function Update(ByRef ctlMessage As Control, ByVal strVersionFileName As String, ByRef xmlDocServer As XmlDocument, ByRef xmlDocClient As XmlDocument, ByVal strDeviceCode As String) As Boolean
        Dim frm As New frmUpdate

        frm.Show()
        frm.Refresh()

        Dim NODE_LIST_CLIENT As XmlNodeList
        Dim NODE_LIST_SERVER As XmlNodeList
        Dim strDeviceUID As String = SystemUtil.GetDeviceUID
        NODE_LIST_SERVER = xmlDocServer.Item("version").Item("files").ChildNodes
        NODE_LIST_CLIENT = xmlDocClient.Item("version").Item("files").ChildNodes

        Try
            Dim oFileSet As New Hashtable

            Dim xmlAppNode As XmlNode

            For Each xmlAppNode In NODE_LIST_CLIENT
                ' Hashtable.Add throws on a duplicate key, so a client manifest that lists one
                ' destination twice, ignoring case, ends in the Catch below.
                oFileSet.Add(xmlAppNode.Item("destination").InnerText.ToLower, xmlAppNode.Item("release").InnerText.ToLower)
            Next xmlAppNode


            Dim bUpdate As Boolean = False
            Dim bUpdateRequired As Boolean = False
            Dim iFileCount As Integer = 0
            Dim iTotalFiles = NODE_LIST_SERVER.Count
            For Each xmlAppNode In NODE_LIST_SERVER

                iFileCount += 1

                If oFileSet.ContainsKey(xmlAppNode("destination").InnerText.ToLower) = False Then
                    bUpdate = True
                    bUpdateRequired = True
                ElseIf oFileSet(xmlAppNode("destination").InnerText.ToLower) <> xmlAppNode.Item("release").InnerText.ToLower Then
                    bUpdate = True
                    bUpdateRequired = True
                End If


                Dim strSourceFilePath As String

                strSourceFilePath = xmlAppNode("destination").InnerText
                ' The text up to the last backslash is the parent folder: "%STORAGE%\bin\app.exe"
                ' gives "%STORAGE%\bin", and the token is then expanded. A destination with no
                ' backslash makes LastIndexOf return -1, and Substring then throws into the Catch.
                strSourceFilePath = strSourceFilePath.Substring(0, strSourceFilePath.LastIndexOf("\"))
                strSourceFilePath = FixupPath(strSourceFilePath)

                ' A missing folder cancels only this file's download. bUpdateRequired stays set,
                ' so the server manifest is still saved and records this file's release as
                ' current.
                If System.IO.Directory.Exists(strSourceFilePath) = False Then
                    bUpdate = False
                End If

                If bUpdate = True Then

                    ctlMessage.Text = "Upgrading " & xmlAppNode.Item("filename").InnerText

                    Dim strItemName As String = xmlAppNode.Item("filename").InnerText
                    Dim strDestFilePath As String = xmlAppNode.Item("destination").InnerText
                    'hack to fix strange SD card/ActiveSync mess!!
                    strDestFilePath = FixupPath(strDestFilePath)

                    Application.DoEvents()
                    Dim strFilePath As String = oUpdate.GetUrl(strDeviceCode, strDeviceUID, strItemName)

                    ' The count and total drive the form's overall progress, for example file 3 of
                    ' 7.
                    frm.DownloadFile(strFilePath, iFileCount, iTotalFiles, strDestFilePath)
                    While frm.bInProgress = True
                        Application.DoEvents()
                        System.Threading.Thread.Sleep(200)
                    End While
                End If
                ' Resetting here makes each file judged on its own, while bUpdateRequired keeps
                ' the summary for the whole run.
                bUpdate = False
            Next xmlAppNode

            ' Saving the server document makes its releases the baseline that the next check
            ' compares against.
            If bUpdateRequired = True Then
                'save the new version file.
                xmlDocServer.Save(strVersionFileName)

                Try
                    SystemUtil.PlaySound(BAD_SOUND)

                    ctlMessage.Text = "Upgrade Complete"

                    ' If the manifest has no restartinstructions element, the lookup yields
                    ' Nothing and reading InnerText throws. The Catch then shows a generic
                    ' completion message instead.
                    MsgBox(xmlDocServer("version")("restartinstructions").InnerText)
                Catch ex As Exception
                    Log.Error("Update Error Problem Showing Post Install Message", ex)
                    MsgBox("Upgrade Complete.")
                End Try

                Return True
            End If
        Catch ex As Exception
            Log.Error("Update Error", ex)
            Try
                frm.Close()
            Catch ex2 As Exception
                Log.Error("Error Closing Update Screen", ex2)
            End Try
            MsgBox("Upgrade Failure. Please Contact Tech Support" & OpenNETCF.Environment2.NewLine & ex.ToString, MsgBoxStyle.Critical)
            Return True
        End Try

        ctlMessage.Text = "No Updates Found."
        Log.Info("No Updates Found")
        Try
            frm.Close()
        Catch ex As Exception
            Log.Error("Error Closing Update Screen", ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Downloads every manifest file whose target folder exists, without comparing releases, and
    ''' then saves the manifest as the version file. A failure on any file closes the form and stops
    ''' before that save, so the next Update call takes this first-install path again.
    ''' </summary>
    Public Shared Function FirstUpdate(ByRef ctlMessage As Control, ByVal strVersionFileName As String) As Boolean
        'THIS FUNCTION ONLY GETS CALLED ON the first install of an update. Upon successful completion, it saves a file to the 
        Log.Info("First Update")

        Dim frm As New frmUpdate
        Dim NODE_LIST As XmlNodeList

        frm.Show()

        Dim strXMLTempPath As String = System.IO.Path.GetTempFileName

        Try
            Dim strDeviceID As String = SystemUtil.GetDeviceUID
            Dim strDeviceCode As String = SystemUtil.GetDeviceCode
            Dim bytes() As Byte
            Dim strUpdateDoc As String = oUpdate.GetFile(strDeviceCode, SystemUtil.GetDeviceUID, "")
            bytes = System.Convert.FromBase64String(strUpdateDoc)
            Dim fs As System.IO.FileStream = New System.IO.FileStream(strXMLTempPath, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()

            Dim xmlDoc As New XmlDocument

            xmlDoc.Load(strXMLTempPath)

            Dim i As Integer = 0
            NODE_LIST = xmlDoc("version")("files").ChildNodes

            Dim xmlApp As XmlNode

            Dim iCount = NODE_LIST.Count

            For Each xmlApp In NODE_LIST
                i += 1
                Try
                    ctlMessage.Text = "Upgrading " & xmlApp.Item("filename").InnerText
                    Dim strFileName As String = xmlApp.Item("filename").InnerText
                    Dim strDestination As String = xmlApp.Item("destination").InnerText

                    ' Tokens are expanded on the full destination first, so the parent folder
                    ' taken next is already a real path and the second FixupPath has nothing left
                    ' to replace.
                    strDestination = FixupPath(strDestination)
                    Dim strDestFilePath As String = strDestination.Substring(0, strDestination.LastIndexOf("\"))
                    strDestFilePath = FixupPath(strDestFilePath)
                    ' Files whose folder does not exist on this device are skipped silently, with
                    ' no error.
                    If System.IO.Directory.Exists(strDestFilePath) Then

                        Application.DoEvents()
                        Dim strFilePath As String = oUpdate.GetUrl(strDeviceCode, strDeviceID, strFileName)

                        frm.DownloadFile(strFilePath, i, iCount, strDestination)

                        While frm.bInProgress = True
                            System.Threading.Thread.Sleep(200)
                            Application.DoEvents()
                        End While
                    End If
                Catch ex As Exception
                    Log.ErrorFormat("Update Error On File: {0} {1}", xmlApp, ex)
                    Try
                        frm.Close()
                    Catch ex2 As Exception
                        Log.Error("Error Closing Update Screen", ex2)
                    End Try
                    MsgBox("Upgrade Failure. Please Contact Tech Support.", MsgBoxStyle.Critical)
                    Return True
                End Try
            Next

            ' Reached only after every file was either downloaded or skipped. The manifest save
            ' that follows this block is what switches later checks to the incremental path.
            Try
                SystemUtil.PlaySound(BAD_SOUND)
                ctlMessage.Text = "Upgrade Complete"

                MsgBox(xmlDoc("version")("restartinstructions").InnerText)
            Catch ex As Exception
                Log.Error("Update Error Problem Showing Post Install Message", ex)
                Try
                    frm.Close()
                Catch ex2 As Exception
                    Log.Error("Error Closing Update Screen", ex2)
                End Try
                MsgBox("Upgrade Complete.")
            End Try

            'either doesn't exist, or has been updated since.
            xmlDoc.Save(strVersionFileName)

            Return True
        Finally
            Try
                If System.IO.File.Exists(strXMLTempPath) = True Then
                    System.IO.File.Delete(strXMLTempPath)
                End If
            Catch
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Downloads a CAB from sPath to a fixed flash location, picking the first of two folders that
    ''' exists. The total bar moves through 1, 2 and 3 as the form opens, the target is chosen and
    ''' the download finishes. It returns True only when an uncancelled download completes;
    ''' installing still needs a device reset.
    ''' </summary>
    Public Shared Function UpdateFromPath(ByRef sPath As String) As Boolean
        Dim frm As New frmUpdate
        frm.Show()
        frm.Refresh()

        frm.pbTotalProgress.Minimum = 0
        frm.pbTotalProgress.Maximum = 3
        frm.pbTotalProgress.Value = 1
        frm.pbTotalProgress.Update()

        Dim strDeviceUID As String = SystemUtil.GetDeviceUID
        Try
            Dim strFilePath As String = ""
            ' The \FlashFx Disk\CABS\ folder wins over \FlashDisk\ when both exist. If neither
            ' exists, the path stays empty and the error branch below runs.
            If System.IO.Directory.Exists("\FlashFx Disk\CABS\") Then
                strFilePath = "\FlashFx Disk\CABS\melviRel_WCE4.ARMV4.CAB"
            ElseIf System.IO.Directory.Exists("\FlashDisk\") Then
                strFilePath = "\FlashDisk\melviRel_WCE4.ARMV4.CAB"
            End If
            frm.pbTotalProgress.Value = 2
            frm.pbTotalProgress.Update()

            If Not String.IsNullOrEmpty(strFilePath) Then
                strFilePath = FixupPath(strFilePath)

                Application.DoEvents()
                ' A single file is reported as index 0 of 1.
                frm.DownloadFile(sPath, 0, 1, strFilePath)
                While frm.bInProgress = True
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(200)
                End While
                If Not frm.bDownloadCancelled Then
                    frm.pbTotalProgress.Value = 3
                    frm.pbTotalProgress.Update()
                    MsgBox("Download is complete. Please perform a Device Reset to install the new version. If you don't know how to perform a Device Reset, Please contact Northbay Customer Support.")
                Else
                    MsgBox("Update Error. Download was cancelled.")
                    frm.Close()
                    Return False
                End If
            Else
                MsgBox("Update Error. Destination Folder could not be found.")
                frm.Close()
                Return False
            End If

            Return True

        Catch ex As Exception
            Log.Error("Update Error", ex)
            Try
                frm.Close()
            Catch ex2 As Exception
                Log.Error("Error Closing Update Screen", ex2)
            End Try
            MsgBox("Upgrade Failure. Please Contact Tech Support" & OpenNETCF.Environment2.NewLine & ex.ToString, MsgBoxStyle.Critical)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Repeatedly finds the first %...% token and replaces every occurrence of it with its folder,
    ''' until no token remains or the first one is unknown. Example: with storage "\SD Card\",
    ''' "%STORAGE%\bin\a.dll" becomes "\SD Card\bin\a.dll", and TrimEnd avoids a doubled backslash.
    ''' Tokens are matched case-insensitively, but Replace uses the exact text that matched.
    ''' </summary>
    Private Shared Function FixupPath(ByVal strDest As String) As String

        Dim bContinue As Boolean = True

        While bContinue = True

            Dim rex As System.Text.RegularExpressions.Regex
            Dim mcx As System.Text.RegularExpressions.MatchCollection

            ' The pattern is a percent sign, then any run of non-percent characters, then a
            ' percent sign. So "%%" matches as an empty token and falls through to Case Else.
            rex = New System.Text.RegularExpressions.Regex("([%][^%]*[%])")
            mcx = rex.Matches(strDest)

            If mcx.Count > 0 Then
                Select Case mcx(0).Value.ToUpper
                    Case "%SYSTEMROOT%" 'I HADN"T HEARD OF THIS VAR, BUT IT MIGHT BE IMPORTANT
                        strDest = strDest.Replace(mcx(0).Value, GetSpecialFolderPath(OpenNETCF.Environment2.SpecialFolder.Windows))
                    Case "%DESKTOP%"
                        strDest = strDest.Replace(mcx(0).Value, GetSpecialFolderPath(OpenNETCF.Environment2.SpecialFolder.Desktop))
                    Case "%SYSTEMDRIVE%"
                        ' The device has no drive letters: the path starts at the root.
                        strDest = strDest.Replace(mcx(0).Value, "")
                    Case "%STORAGE%"
                        strDest = strDest.Replace(mcx(0).Value, GetStorageDirectory.TrimEnd("\"c))
                    Case Else
                        ' An unknown token is left in the path, which then names no folder.
                        bContinue = False
                End Select
            Else
                bContinue = False
            End If
        End While

        Return strDest
    End Function

    Private Shared Function GetSpecialFolderPath(ByVal sf As OpenNETCF.Environment2.SpecialFolder) As String
        GetSpecialFolderPath = OpenNETCF.Environment2.GetFolderPath(sf)
    End Function

    ''' <summary>
    ''' Returns the first drive root that holds host.ini, typed as Object because the function has
    ''' no As clause. With no match, Item(0) on the empty list throws, and like any other failure
    ''' that returns Nothing.
    ''' </summary>
    Public Shared Function GetDownloadFolder()
        Try
            Dim aFolders As New System.Collections.Generic.List(Of String)

            For Each drive As OpenNETCF.IO.DriveInfo In OpenNETCF.IO.DriveInfo.GetDrives
                Dim root As New System.IO.DirectoryInfo(drive.RootDirectory.FullName)
                For Each file As System.IO.FileInfo In root.GetFiles("host.ini")
                    ' file.Directory is the drive root here, since only the root of each drive is
                    ' searched.
                    aFolders.Add(file.Directory.FullName)
                Next
            Next
            Return aFolders.Item(0)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


End Class

Imports System.IO

''' <summary>
''' Lets the user enter a host, username and password, check them against a web service, and save
''' them. Load fills the text boxes and marks the form untested, and any later edit clears the
''' tested flag again, so Save either relies on an earlier successful Test press or runs the check
''' itself. A save writes host.ini in the storage directory, clears the matching values under a
''' local-machine registry key, then reads host.ini back and copies each recognised line into that
''' key. Cancel and Escape close the form with a Cancel result, and a completed save closes it with
''' OK.
''' </summary>
Public Class frmSetupHost
	Implements frmBaseInterface

#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

#End Region
#Region "Private Members"
	''' <summary>
	''' True only between a successful Test and the next edit of any field, which lets Save skip a
	''' second round trip to the server.
	''' </summary>
	Private bTested As Boolean = False
#End Region
#Region "Event Handlers"

	Private Sub frmSetupHost_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		FormatDialog(Me)

		Dim sHost As String = Nothing
		Dim sUser As String = Nothing
		ReadSettings(sHost, sUser)
		Me.txtPassword.Text = WS.GetPassword
		Me.txtUsername.Text = WS.GetUsername
		Me.txtHost.Text = WS.GetHost
		Me.BringToFront()
		Me.txtUsername.Focus()
		' Called explicitly because the TextChanged handlers fire only when a loaded value differs
		' from the box's current text.
		SetUntested()
	End Sub
	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		DialogResult = Windows.Forms.DialogResult.Cancel
		Close()
	End Sub
	Private Sub btnTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTest.Click
		If Test() Then
			SetTested()
			MsgBox("Test succeeded." & vbNewLine & "Press Save to apply changes.")
		Else
			SetUntested()
		End If
	End Sub
	Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
		' Short-circuit evaluation means Test runs here only when the fields have not already
		' passed since their last edit.
		If Not bTested AndAlso Not Test() Then
			SetUntested()
		Else
			Dim spath As String = Common.GetStorageDirectory
			If Not spath.EndsWith("\") Then spath &= "\"
			Dim filename As String = spath & "host.ini"
			' The old file is removed so the three lines below form its whole content.
			If File.Exists(filename) Then
				File.Delete(filename)
			End If
			Dim writer As StreamWriter = File.CreateText(filename)
			writer.WriteLine("hostoverride=" & Me.txtHost.Text)
			writer.WriteLine("password=" & Me.txtPassword.Text)
			writer.WriteLine("username=" & Me.txtUsername.Text)
			writer.Close()

			Dim key As Native.RegistryKey = Native.Registry.LocalMachine.OpenSubKey("SOFTWARE\Welmetec\eTrack", True)
			If key Is Nothing Then key = Native.Registry.LocalMachine.CreateSubKey("SOFTWARE\Welmetec\eTrack", False)

			' Names are matched trimmed and case-insensitively, so older spellings of these values
			' are cleared before the key is rewritten from the file.
			For Each sval As String In key.GetValueNames
				Select Case sval.ToLower.Trim
				Case "host", "hostoverride"
					key.DeleteValue(sval)
				Case "username"
					key.DeleteValue("username")
				Case "password"
					key.DeleteValue("password")
				End Select
			Next
			key.Close()

			Dim rkey As Native.RegistryKey = Native.Registry.LocalMachine.OpenSubKey("SOFTWARE\Welmetec\eTrack", True)
			If rkey Is Nothing Then rkey = Native.Registry.LocalMachine.CreateSubKey("SOFTWARE\Welmetec\eTrack", False)

			' host.ini is read back, so the registry ends up holding exactly what the file holds.
			Dim objReader As New System.IO.StreamReader(New System.IO.FileStream(filename, FileMode.Open))
			Dim sline As String
			Do
				sline = objReader.ReadLine
				If Not sline Is Nothing Then
					' A limit of 2 splits only at the first '='. For example, "password=a=b" gives
					' "password" and "a=b", so passwords containing '=' survive.
					Dim values() As String = sline.Split(New Char() {"="c}, 2)
					If values.Length = 2 Then
						Select Case values(0).ToLower.Trim
						Case "host"
							rkey.SetValue("host", values(1).ToLower.Trim)
						Case "hostoverride"
							' The in-memory override is lowercased, but the registry keeps the
							' trimmed original case.
							WS.strHostOverride = values(1).ToLower.Trim
							rkey.SetValue("hostoverride", values(1).Trim)
						Case "username"
							rkey.SetValue("username", values(1).Trim)
						Case "password"
							rkey.SetValue("password", values(1).Trim)
						End Select
					End If
				Else
					objReader.Close()
					Exit Do
				End If
			Loop
			rkey.Close()
			PlaySound(GOOD_SOUND)
			MsgBox("Saved.")
			DialogResult = Windows.Forms.DialogResult.OK
			Close()
		End If
	End Sub
	Private Sub txtHost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHost.KeyPress
		If e.KeyChar = ChrW(Keys.Enter) Then
			Me.txtUsername.Focus()
			txtUsername.SelectAll()
			e.Handled = True
		End If
	End Sub
	Private Sub txtUsername_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUsername.KeyPress
		If e.KeyChar = ChrW(Keys.Enter) Then
			Me.txtPassword.Focus()
			txtPassword.SelectAll()
			e.Handled = True
		End If
	End Sub
	Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
		If e.KeyChar = ChrW(Keys.Enter) Then
			' Enter in the password box is left unhandled, so the key goes on to default
			' processing rather than moving focus.
			e.Handled = False
		End If
	End Sub
	Private Sub txtPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
		SetUntested()
	End Sub
	Private Sub txtHost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHost.TextChanged
		SetUntested()
	End Sub
	Private Sub txtUsername_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged
		SetUntested()
	End Sub
#End Region
#Region "Private Procedures"

	Private Sub SetUntested()
		bTested = False
		' "&&" is needed to show one literal ampersand, because a single '&' marks a mnemonic in
		' button text.
		btnSave.Text = "Test && Save"
	End Sub
	Private Sub SetTested()
		bTested = True
		btnSave.Text = "Save"
	End Sub
	Private Function Test() As Boolean
		If String.IsNullOrEmpty(Me.txtUsername.Text) Then
			MsgBox("Username required")
			PlaySound(BAD_SOUND)
			Me.txtUsername.Focus()
			Return False
		End If
		If String.IsNullOrEmpty(Me.txtPassword.Text) Then
			MsgBox("Password required!")
			PlaySound(BAD_SOUND)
			Me.txtPassword.Focus()
			Return False
		End If
		Dim supportservice As New WELMETEC_Support.support
		supportservice.UserAgent = WS.SetupAgent(supportservice.UserAgent)
		supportservice.Url = "http://" & Me.txtHost.Text.Trim & New Uri(supportservice.Url).PathAndQuery
		supportservice.PreAuthenticate = True
		supportservice.Credentials = New System.Net.NetworkCredential(Me.txtUsername.Text, Me.txtPassword.Text)
		Try
			' The returned data is ignored, so the call serves only as a connectivity and
			' credential check.
			supportservice.ReasonCodes()
		Catch ex As System.Net.WebException
			PlaySound(BAD_SOUND)
			' Response is Nothing when no HTTP reply arrived, such as on a connection failure.
			' Otherwise the status code, such as Unauthorized, is appended.
			If ex.Response Is Nothing Then
				MsgBox("Failed with error:" & vbNewLine & ex.Message)
			Else
				Dim resp As Net.HttpWebResponse = ex.Response
				MsgBox("Failed with error:" & vbNewLine & ex.Message & vbNewLine & resp.StatusCode.ToString)
			End If
			Return False
		Catch ex As Exception
			PlaySound(BAD_SOUND)
			MsgBox("Failed with error:" & vbNewLine & ex.Message)
			Return False
		End Try
		PlaySound(GOOD_SOUND)
		Return True
	End Function
	Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
		System.Diagnostics.Process.Start("http://www.fabrikam.example", String.Empty)
	End Sub

#End Region

	Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
		If e.KeyChar = ChrW(Keys.Escape) Then FormEscape()
	End Sub

	Public Sub FormEscape() Implements frmBaseInterface.FormEscape
		' Escape follows the same path as the Cancel button.
		btnCancel_Click(Nothing, Nothing)
	End Sub
End Class

' Event handlers for the settings user control that track unsaved edits and keep dependent
' controls consistent. Most handlers call SetDirty, which marks the control dirty and notifies the
' host unless m_initializing is set, then refreshes the error state. The filter-rule option
' button, check boxes and text boxes drive one another, so one user edit can run through several
' handlers in turn. The two folder-picker buttons fill m_synchronizeFolderList through the
' extended MAPI picker and store each chosen folder as indexed registry settings. GetOutlookFolder
' turns a stored entry and store ID pair back into an Outlook folder.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports C1.Win.C1List
Imports HookLibrary
Imports SaveAsPDF.SaveAsPDFShared
Imports SaveAsPDF.Globals
Imports SaveAsPDF.Utility
Imports SaveAsPDF.HoldValues
Imports SaveAsPDF.ObjectModel
Imports ElnetoShared
Imports ElnetoShared.CExtendedMAPIProperties
Imports ElnetoShared.CYSUtil
Imports ElnetoShared.ElnetoCommon
Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Public Class UC1
	Inherits System.Windows.Forms.UserControl

	''' <summary>
	''' Central change hook for the control. While m_initializing is True, values being loaded into
	''' the controls set no dirty flag and send no host notification, so the host is not told of
	''' changes it made itself. With no host attached, the flag is still set but nobody is notified.
	''' RefreshErrorState runs in every case, so validation follows each change, including those
	''' made during loading.
	''' </summary>
	Private Sub SetDirty()
		On Error GoTo LocalError

		If Not m_initializing Then
			m_isDirty = True
			If Not m_host Is Nothing Then
				m_host.OnStatusChange()
			End If
		End If

		RefreshErrorState()

		Exit Sub

LocalError:

		' A runtime error anywhere in the body, including one raised inside the host's
		' OnStatusChange or in RefreshErrorState, ends here. It is reported in a message box
		' instead of reaching the event that triggered the change.
		YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDF.SetDirty")
	End Sub

	Private Sub lstFolderName_Change() Handles lstFolderName.TextChanged
		' Like most handlers in this file, this one does nothing but route the edit through
		' SetDirty.
		SetDirty()
	End Sub

	Private Sub chkSaveAllAsOneWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveAllAsOneWanted.CheckedChanged
		SetDirty()
	End Sub

	Private Sub chkSaveEmailWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveEmailWanted.CheckedChanged
		SetDirty()
	End Sub

	Private Sub chkSaveAttachmentsWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveAttachmentsWanted.CheckedChanged
		SetDirty()
	End Sub

	Private Sub chkIncludeEmailWithAttachments_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncludeEmailWithAttachments.CheckedChanged
		SetDirty()
	End Sub

	Private Sub cboIncludeEmailPosition_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIncludeEmailPosition.TextChanged
		SetDirty()
	End Sub

	Private Sub chkPromptToSave_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPromptToSave.CheckedChanged
		SetDirty()
	End Sub

	Private Sub chkPromptToSaveAttachments_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPromptToSaveAttachments.CheckedChanged
		SetDirty()
	End Sub

	Private Sub chkAutomatic_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutomatic.CheckStateChanged
		If Not m_initializing Then
			' The notice appears only when the user toggles the box, not when the box is set while
			' values load. Its text comes from the language strings by index, like the other
			' prompts here.
			MsgBox(YSUtil_GetHelpForControl(m_langStrings, 182), MsgBoxStyle.OkOnly, "Save As PDF")
		End If

		SetDirty()
	End Sub

	Private Sub chkAutomaticRename_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutomaticRename.CheckStateChanged
		SetDirty()
	End Sub

	Private Sub chkEnableHotkey_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEnableHotkey.CheckStateChanged
		SetDirty()
	End Sub

	Private Sub chkPrintWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrintWanted.CheckedChanged
		SetDirty()
	End Sub

	Private Sub chkImitate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkImitate.CheckStateChanged
		SetDirty()
	End Sub

	Private Sub chkIncludeMailboxName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncludeMailboxName.CheckedChanged
		SetDirty()
	End Sub

	Private Sub chkPageNumbersWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPageNumbersWanted.CheckedChanged
		SetDirty()
	End Sub

	Private Sub chkPromptToSave_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPromptToSave.CheckStateChanged
		SetDirty()
	End Sub

	Private Sub cmdChooseHotkeys_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChooseHotkeys.Click
		Dim msgbox_result As MsgBoxResult
		Dim hotkeyKeystroke As KeyStroke = m_hotkeyKeystroke

		msgbox_result = m_host.ChooseHotkey("SaveAsPDF", hotkeyKeystroke)
		' m_hotkeyKeystroke is reassigned, the label redrawn and the control marked dirty only
		' when the host's hotkey chooser returns Ok. Any other result leaves all three as they
		' were.
		If msgbox_result = MsgBoxResult.Ok Then
			m_hotkeyKeystroke = hotkeyKeystroke
			lblHotkey.Text = YSUtil_GetHotkeyDisplayText(hotkeyKeystroke)

			SetDirty()
		End If
	End Sub

	Private Sub cmdRenameOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRenameOptions.Click
		Dim frmRenameOptionsInstance As frmRenameOptions
		frmRenameOptionsInstance = New frmRenameOptions()

		' The rename options dialog gets the same language strings and is shown modally. It is
		' disposed as soon as it closes, and this handler does not mark the control dirty.
		frmRenameOptionsInstance.LangStrings = m_langStrings
		frmRenameOptionsInstance.ShowDialog()
		frmRenameOptionsInstance.Dispose()
	End Sub

	Private Sub optFilteringRuleSaveAll_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFilteringRuleSaveAll.CheckedChanged
		' eventSender is read late-bound, which Option Strict Off allows. Selecting save-all
		' clears all three rule check boxes. Deselecting it re-checks each rule whose text box is
		' non-empty. Each re-check that changes a box's state fires that box's CheckStateChanged
		' handler, which selects optFilteringRuleSaveOnly and focuses its text box. For example,
		' with subject and from filled, focus moves to the subject box and then ends on the from
		' box.
		If CBool(eventSender.Checked) Then
			' Unchecking fires the rule boxes' handlers too, but they act only on Checked, so this
			' branch does not feed back into the save-only option.
			chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Unchecked
			chkSaveByBody.CheckState = System.Windows.Forms.CheckState.Unchecked
			chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Unchecked
		Else
			' Check any rules that have values
			If txtSaveBySubject.Text <> vbNullString Then
				chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Checked
			End If
			If txtSaveByBody.Text <> vbNullString Then
				chkSaveByBody.CheckState = System.Windows.Forms.CheckState.Checked
			End If
			If txtSaveByFrom.Text <> vbNullString Then
				chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Checked
			End If
		End If

		SetDirty()
	End Sub

	Private Sub optPostProcessMarkAsRead_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPostProcessMarkAsRead.CheckedChanged
		SetDirty()
	End Sub

	Private Sub optPostProcessMarkAsUnread_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPostProcessMarkAsUnread.CheckedChanged
		SetDirty()
	End Sub

	Private Sub optPostProcessDelete_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPostProcessDelete.CheckedChanged
		SetDirty()
	End Sub

	Private Sub txtSaveBySubject_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveBySubject.TextChanged
		If Not m_initializing Then
			' Typing a non-empty subject filter switches the rule on and selects save-only.
			' Clearing the text leaves the check box and option as they are. While values load,
			' none of this runs, so stored states are not overridden by the text being filled in.
			If txtSaveBySubject.Text <> vbNullString Then
				chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Checked
				optFilteringRuleSaveOnly.Checked = True
			End If
		End If

		SetDirty()
	End Sub

	Private Sub txtSaveByBody_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByBody.TextChanged
		If Not m_initializing Then
			' Same rule as the subject filter: non-empty body text checks its rule and selects
			' save-only, except during loading.
			If txtSaveByBody.Text <> vbNullString Then
				chkSaveByBody.CheckState = System.Windows.Forms.CheckState.Checked
				optFilteringRuleSaveOnly.Checked = True
			End If
		End If

		SetDirty()
	End Sub

	Private Sub txtSaveByFrom_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByFrom.TextChanged
		If Not m_initializing Then
			' Same rule as the subject filter, applied to the sender text box.
			If txtSaveByFrom.Text <> vbNullString Then
				chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Checked
				optFilteringRuleSaveOnly.Checked = True
			End If
		End If

		SetDirty()
	End Sub

	Private Sub chkSaveBySubject_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveBySubject.CheckStateChanged
		' Checking a rule by hand selects save-only and puts the cursor in the matching text box
		' so a value can be typed at once. Unchecking does nothing beyond SetDirty.
		If Not m_initializing And chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Checked Then
			optFilteringRuleSaveOnly.Checked = True
			txtSaveBySubject.Focus()
		End If

		SetDirty()
	End Sub

	Private Sub chkSaveByBody_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByBody.CheckStateChanged
		If Not m_initializing And chkSaveByBody.CheckState = System.Windows.Forms.CheckState.Checked Then
			optFilteringRuleSaveOnly.Checked = True
			txtSaveByBody.Focus()
		End If

		SetDirty()
	End Sub

	Private Sub chkSaveByFrom_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByFrom.CheckStateChanged
		If Not m_initializing And chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Checked Then
			' Same response as the subject and body rules: focus on the from box and save-only
			' selected.
			txtSaveByFrom.Focus()
			optFilteringRuleSaveOnly.Checked = True
		End If

		SetDirty()
	End Sub

	Private Sub txtSaveFolder_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveFolder.TextChanged
		' Setting this text from the folder browser also lands here, so cmdSaveFolder_Click needs
		' no SetDirty call of its own.
		SetDirty()
	End Sub

	Private Sub txtAttachmentsSaveFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttachmentsSaveFolder.TextChanged
		SetDirty()
	End Sub

	''' <summary>
	''' Runs the extended MAPI folder picker over m_synchronizeFolderList. On OK, it rebuilds the
	''' folder list box and the indexed folder settings from that collection. Any failure goes to
	''' the message box at the end, and settings already written before the failure stay written.
	''' </summary>
	Private Sub cmdSingleFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSingleFolder.Click
		Dim iFolderCount As Integer

		On Error GoTo LocalError

		Dim olkApplication As Outlook.Application = m_host.OutlookApplication
		Dim olkNameSpace As Outlook.NameSpace
		Dim olkTopFolder As Outlook.MAPIFolder

		Dim strFolderName As String
		Dim strFolderEntryId As String
		Dim strFolderStoreId As String
		Dim blnOKClicked As Boolean

		Dim strOutboxEntryId As String
		Dim strDraftsEntryId As String
		Dim strDeletedItemsEntryId As String
		Dim strLangString As String
		Dim CExtMapi As New CExtendedMAPIProperties

		strLangString = YSUtil_GetHelpForControl(m_langStrings, 191)
		' The picker receives m_synchronizeFolderList, and the loop below reads that same
		' collection afterwards. The Boolean result only decides whether anything below runs.
		blnOKClicked = CExtMapi.PickOutlookFolders(olkApplication, False, m_synchronizeFolderList, strLangString, "")
		'UPGRADE_NOTE: Object CExtMapi may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		CExtMapi = Nothing

		If blnOKClicked Then
			' Clear array of folders listed
			lstFolderName.ClearItems()
			' FolderCount is the full collection count, skipped folders included, because the
			' index below advances for every entry. For example, picking Inbox, the default Drafts
			' and a third folder stores FolderCount 3. It writes entries at indices 0 and 2, and
			' removes any FolderName1 left from an earlier pick.
			SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderCount", m_synchronizeFolderList.Count)

			' Get the outbox, drafts and deleted items folders and we'll ignore them
			olkNameSpace = olkApplication.GetNamespace("MAPI")
			' The EntryIDs of the default Outbox, Drafts and Deleted Items folders are fetched
			' once, before the loop, so each chosen folder can be excluded by a plain string
			' comparison.
			olkTopFolder = olkNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox)
			strOutboxEntryId = olkTopFolder.EntryID
			' UPGRADE_NOTE: Object olkTopFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			olkTopFolder = Nothing

			olkTopFolder = olkNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDrafts)
			strDraftsEntryId = olkTopFolder.EntryID
			'UPGRADE_NOTE: Object olkTopFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			olkTopFolder = Nothing

			olkTopFolder = olkNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDeletedItems)
			strDeletedItemsEntryId = olkTopFolder.EntryID
			'UPGRADE_NOTE: Object olkTopFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			olkTopFolder = Nothing

			'UPGRADE_NOTE: Object olkNameSpace may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			olkNameSpace = Nothing

			iFolderCount = 0
			For Each objFolder As KeyValuePair(Of String, CFolder) In m_synchronizeFolderList
				strFolderEntryId = objFolder.Value.EntryId

				' Skip outbox, drafts and deleted items folders
				If strFolderEntryId <> strOutboxEntryId And _
					strFolderEntryId <> strDraftsEntryId And _
					strFolderEntryId <> strDeletedItemsEntryId Then

					strFolderName = objFolder.Value.Name

					' The loop index is appended to each setting name, so the first stored folder
					' gets FolderName0, FolderEntryId0, FolderStoreId0 and FolderFullPath0.
					SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderName" & iFolderCount, strFolderName)
					SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderEntryId" & iFolderCount, strFolderEntryId)

					strFolderStoreId = objFolder.Value.StoreId
					SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderStoreId" & iFolderCount, strFolderStoreId)

					' This is Nothing if both lookups fail; the full path is then stored empty.
					Dim olkFolder As Outlook.MAPIFolder = GetOutlookFolder(strFolderEntryId, strFolderStoreId)

					SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderFullPath" & iFolderCount, If(olkFolder Is Nothing, "", olkFolder.FolderPath))
					'UPGRADE_NOTE: Object olkFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
					olkFolder = Nothing

					' Only stored folders go into the list box, so once a folder is skipped, list
					' positions no longer equal setting indices.
					lstFolderName.AddItem(strFolderName)
					WriteToLog("ChooseFolder", "Storing folder: " & strFolderName)
				ElseIf GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderName" & iFolderCount, "Not Found") <> "Not Found" Then
					' A skipped index holds no name, so a folder stored there by an earlier pick is not read back.
					DeleteSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderName" & iFolderCount)
				End If

				' Advances for skipped folders as well, keeping each index equal to the folder's
				' position in m_synchronizeFolderList.
				iFolderCount = iFolderCount + 1
			Next

			' UPGRADE_NOTE: Object objFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'

			m_needToWarn = True
			SetDirty()
		End If

		Exit Sub

LocalError:

		YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDF.ChooseSingleFolder")
		Err.Clear()

	End Sub

	''' <summary>
	''' Same flow and the same setting layout as cmdSingleFolder_Click; it differs in the True flag
	''' and the prompt passed to the picker.
	''' </summary>
	Private Sub cmdMultiFolders_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMultiFolders.Click
		Dim iFolderCount As Integer

		Dim olkApplication As Outlook.Application = m_host.OutlookApplication
		Dim olkNameSpace As Outlook.NameSpace
		Dim olkTopFolder As Outlook.MAPIFolder

		Dim strFolderName As String
		Dim strFolderEntryId As String
		Dim strFolderStoreId As String

		Dim strOutboxEntryId As String
		Dim strDraftsEntryId As String
		Dim strDeletedItemsEntryId As String

		Dim blnOKClicked As Boolean
		Dim CExtMapi As New CExtendedMAPIProperties
		Dim strLangString As String

		strLangString = YSUtil_GetHelpForControl(m_langStrings, 192)
		blnOKClicked = CExtMapi.PickOutlookFolders(olkApplication, True, m_synchronizeFolderList, strLangString, "")
		'UPGRADE_NOTE: Object CExtMapi may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		CExtMapi = Nothing

		If blnOKClicked Then
			' Clear array of folders listed
			lstFolderName.ClearItems()
			' Written before the loop, so FolderCount already holds the new total if a later step
			' fails partway through.
			SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderCount", m_synchronizeFolderList.Count)

			' Get the outbox, drafts and deleted items folders and we'll ignore them
			olkNameSpace = olkApplication.GetNamespace("MAPI")

			olkTopFolder = olkNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox)
			strOutboxEntryId = olkTopFolder.EntryID
			'UPGRADE_NOTE: Object olkTopFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			olkTopFolder = Nothing

			olkTopFolder = olkNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDrafts)
			strDraftsEntryId = olkTopFolder.EntryID
			'UPGRADE_NOTE: Object olkTopFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			olkTopFolder = Nothing

			olkTopFolder = olkNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDeletedItems)
			strDeletedItemsEntryId = olkTopFolder.EntryID
			'UPGRADE_NOTE: Object olkTopFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			olkTopFolder = Nothing

			'UPGRADE_NOTE: Object olkNameSpace may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
			olkNameSpace = Nothing

			iFolderCount = 0

			For Each objFolder As KeyValuePair(Of String, CFolder) In m_synchronizeFolderList
				strFolderEntryId = objFolder.Value.EntryId

				' Skip outbox, drafts and deleted items folders
				If strFolderEntryId <> strOutboxEntryId And _
					strFolderEntryId <> strDraftsEntryId And _
					strFolderEntryId <> strDeletedItemsEntryId Then

					strFolderName = objFolder.Value.Name

					SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderName" & iFolderCount, strFolderName)
					SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderEntryId" & iFolderCount, strFolderEntryId)

					strFolderStoreId = objFolder.Value.StoreId
					SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderStoreId" & iFolderCount, strFolderStoreId)

					' This handler has no error trap, so a failed registry write here raises out of
					' the click event. A failed lookup stores an empty full path.
					Dim olkFolder As Outlook.MAPIFolder = GetOutlookFolder(strFolderEntryId, strFolderStoreId)

					SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderFullPath" & iFolderCount, If(olkFolder Is Nothing, "", olkFolder.FolderPath))
					'UPGRADE_NOTE: Object olkFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
					olkFolder = Nothing

					lstFolderName.AddItem(strFolderName)
					WriteToLog("ChooseFolder", "Storing folder: " & strFolderName)
				ElseIf GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderName" & iFolderCount, "Not Found") <> "Not Found" Then
					' A skipped index holds no name, so a folder stored there by an earlier pick is not read back.
					DeleteSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FolderName" & iFolderCount)
				End If

				iFolderCount = iFolderCount + 1

			Next

			m_needToWarn = True
			SetDirty()
		End If
	End Sub

	Private Sub cmdSaveFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveFolder.Click
		On Error GoTo LocalError

		Dim hWndActiveWindow As Integer
		Dim strSaveFolder As String
		Dim strSaveMRUFolder As String

		' The browser starts at the last folder chosen here, kept in SavePath, or at the
		' application data folder when nothing is stored yet.
		strSaveMRUFolder = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "SavePath", YSUtil_GetAppDataFolder(False))
		WriteToLog("cmdSaveFolder", "SaveMRUFolder: " & strSaveMRUFolder)
		hWndActiveWindow = GetActiveWindow()
		strSaveFolder = YSUtil_ChooseFolder_Display(hWndActiveWindow, YSUtil_GetHelpForControl(m_langStrings, 193), True, strSaveMRUFolder)

		' An empty result means nothing was chosen, and both the text box and SavePath stay
		' unchanged. Otherwise the text box shows the path after YSUtil_FixPath, while SavePath
		' stores the string as the browser returned it.
		If strSaveFolder <> vbNullString Then
			txtSaveFolder.Text = YSUtil_FixPath(strSaveFolder)
			SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "SavePath", strSaveFolder)
		End If

		Exit Sub

LocalError:

		YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDF.cmdSaveFolder_Click")
	End Sub

	' StoreId is to prevent error "Initial operation (secondary) for attachment failed" see KB http://www.microsoft.com/en-us/download/details.aspx?id=18839
	Private Function GetOutlookFolder(ByRef EntryId As String, ByRef StoreId As String) As Outlook.MAPIFolder
		' Every step runs under On Error Resume Next. If the lookup by entry ID alone fails,
		' olkTopFolder stays Nothing and the lookup is tried again with the store ID. If both
		' fail, or the host's Outlook application yields no namespace, the function returns
		' Nothing, which both folder-picker handlers check for.
		On Error Resume Next

		Dim olkApplication As Outlook.Application
		Dim olkNameSpace As Outlook.NameSpace
		Dim olkTopFolder As Outlook.MAPIFolder

		olkApplication = m_host.OutlookApplication
		olkNameSpace = olkApplication.GetNamespace("MAPI")
		olkTopFolder = olkNameSpace.GetFolderFromID(EntryId)

		If olkTopFolder Is Nothing Then
			olkTopFolder = olkNameSpace.GetFolderFromID(EntryId, StoreId)
		End If

		' Err is cleared so no error number from a failed first lookup is left behind once the
		' function returns.
		Err.Clear()

		GetOutlookFolder = olkTopFolder

		olkTopFolder = Nothing
		olkNameSpace = Nothing
		olkApplication = Nothing
	End Function

	Private Sub cboCompressionLevel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCompressionLevel.TextChanged
		SetDirty()
	End Sub

	Private Sub cboPDFVersion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPDFVersion.TextChanged
		SetDirty()
	End Sub

	Private Sub chkRawAttachmentsAlwaysWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRawAttachmentsAlwaysWanted.CheckedChanged
		SetDirty()
	End Sub

	Private Sub optPaperSizeLetter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPaperSizeLetter.CheckedChanged
		SetDirty()
	End Sub

	Private Sub optPaperSizeA4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPaperSizeA4.CheckedChanged
		SetDirty()
	End Sub

	Private Sub chkRemoveEmailHeader_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRemoveEmailHeader.CheckedChanged
		SetDirty()
	End Sub

	Private Sub chkAccountNameWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAccountNameWanted.CheckedChanged
		SetDirty()
	End Sub

	''' <summary>
	''' SetDirty runs before the enabling logic, so the dirty flag and host notification do not
	''' depend on which state the box moved to.
	''' </summary>
	Private Sub chkExecute_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkExecute.CheckStateChanged
		SetDirty()

		Select Case chkExecute.CheckState
			' Any state other than Unchecked, Indeterminate included, enables the options group,
			' the command-line box and the browse button. Only Unchecked disables all three.
			Case Is <> System.Windows.Forms.CheckState.Unchecked
				grpExecuteProgramOptions.Enabled = True
				txtExecuteCommandLine.Enabled = True
				cmdExecuteBrowseForProgram.Enabled = True
			Case Else
				grpExecuteProgramOptions.Enabled = False
				txtExecuteCommandLine.Enabled = False
				cmdExecuteBrowseForProgram.Enabled = False
		End Select
	End Sub

	Private Sub txtExecuteCommandLine_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExecuteCommandLine.TextChanged
		SetDirty()
	End Sub

End Class

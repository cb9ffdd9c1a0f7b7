' Fetches selection-list data and reads or updates a single record by sending a command over a
' shared socket callback, then pumping the Windows message loop until a matching reply handler
' clears the busy flags. Each public call resets the callback's record cache, attaches its own
' receive-complete handler plus the shared timeout handler, sends a task and command, and waits on
' _IsSearching and/or _IsProcessing. The paired Process handler checks that the reply header
' matches what was sent, detaches itself, parses the cached records into a shared field and clears
' _IsProcessing, which releases the caller. Results and flags live in shared fields, so the
' guarded calls refuse to start while another call has either flag set.
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports TELTANOR.ModuleGlobals.WARR
Imports TELTANORSystem.Databases.PERRET
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.Databases.HRADPSuite.TableAccess


Partial Public NotInheritable Class GlobalServerCalls

	'~ EVERYTHING BELOW THIS COMMENT ARE GLOBAL CALLS TO THE SERVERS TO POPULATE SELECTION LISTS

	Public Shared Function GetPayScheduleCodes(ByRef HRSearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal FY As String) As PayScheduleCode()

		' Returning Nothing here keeps a new call from overwriting the shared result fields of a
		' call that is still waiting for its reply.
		If _IsProcessing Or _IsSearching Then ' From another call
			Return Nothing
		End If
		' Only the last two characters of the fiscal year are sent, so a four-character value
		' keeps its final two; a shorter value is sent unchanged.
		Dim FiscalYear As String = Right(FY, 2)

		_HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		' Clearing the cache drops records left over from an earlier call, which the handler would
		' otherwise parse along with this reply.
		_HRSCB.ResetRecords()
		' Each handler is removed before it is added, so a handler left attached by an earlier
		' call ends up subscribed once and the reply is not processed twice.
		_HRSCB.SuppressStatus = True : RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessGetPayScheduleCode : AddHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessGetPayScheduleCode : RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout : AddHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

		' _IsSearching is set before the send so the first wait loop holds until the handler sees
		' the reply. _IsProcessing starts False, so the second loop only waits while the handler
		' is still parsing.
		_IsProcessing = False : _IsSearching = True : _GetPayScheduleCodeResult = New PayScheduleCode : _GetPayScheduleCodeResultErrorMsg = "" : _GetPayScheduleCodeResults = Nothing
		Dim MST As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "PCTSUB", "GENERAL")
		Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(MST, "12", STR_05, "00", "N", FiscalYear)
		HRSearchSocket.SendCommand(MST, SCI)

		'~ Wait For Search to Register.
		Do While _IsSearching
			' DoEvents keeps the message loop running while waiting. The loop ends only when
			' something clears _IsSearching, such as the matching reply handler.
			Windows.Forms.Application.DoEvents()
		Loop

		'~ Wait For Server To Send Response Back.
		Do While _IsProcessing
			Windows.Forms.Application.DoEvents()
		Loop
		' The result array is cleared when the call starts. On an error reply or timeout it is
		' Nothing, so check _GetPayScheduleCodeResultErrorMsg.
		Return _GetPayScheduleCodeResults

	End Function
	Private Shared Sub ProcessGetPayScheduleCode(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

		' This is the expected reply key, built from the same app, module, task, command and
		' option that GetPayScheduleCodes sent.
		Dim theTask As String = ("HRE" & "." & "PCTSUB" & "." & "GENERAL" & "." & "12" & "." & STR_05)

		' Header fields are trimmed before joining, but command and option are compared as
		' received. A reply for any other task is ignored, and this handler stays attached.
		If ((Trim$(MH.strTask_App) & "." & Trim$(MH.strTask_Module) & "." & Trim$(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption) = theTask) AndAlso ((MH.strCmd = "12") Or (MH.strOption = STR_05)) Then

			Try
				' Setting _IsProcessing and clearing _IsSearching moves the caller from its first
				' wait loop to its second until Finally clears _IsProcessing.
				_IsProcessing = True : _IsSearching = False
				RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessGetPayScheduleCode
				RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

				Dim recs() As String = _HRSCB.Records
				Select Case MH.strStatus

					Case STR_03 'OK
						' SplitRecords cuts the cached buffers into records whose length is the
						' header's record size.
						Dim theRecords() As String = modGlobal.SplitRecords(recs, CInt(MH.strRec_Size))
						' There is one slot per record. Zero records gives ReDim(-1), which is an
						' empty array rather than Nothing.
						ReDim _GetPayScheduleCodeResults(theRecords.Length - 1)
						For index As Integer = 0 To theRecords.Length - 1
							_GetPayScheduleCodeResult = New PayScheduleCode
							_GetPayScheduleCodeResult = _GetPayScheduleCodeResult.FromString(theRecords(index))
							_GetPayScheduleCodeResults(index) = _GetPayScheduleCodeResult
						Next

					Case STR_04 'ERROR
						' On an error reply the results stay Nothing, because the caller cleared
						' them, and the server text becomes the error message.
						_GetPayScheduleCodeResultErrorMsg = strInfo
				End Select
			Catch ex As Exception
				' A parse failure discards any partly filled array, so callers never get a mix of
				' parsed and missing entries.
				_GetPayScheduleCodeResults = Nothing : _GetPayScheduleCodeResultErrorMsg = ex.Message
			Finally
				' Finally always releases the caller's wait loop, even after an exception.
				_IsProcessing = False
			End Try

		End If

	End Sub
	''' <summary>
	''' This call has no busy guard and no search phase. _IsProcessing is set right after sending,
	''' so a single loop does the waiting.
	''' </summary>
	Public Shared Function CallForPayCodes(ByRef HRSearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal FY As String) As TELTANORSystem.Databases.PERPAY.M_PAY_CODE()

		'~ Sets up Search Parameters
		_HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		_HRSCB.ResetRecords() : RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPayCodes : AddHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPayCodes
		AddHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

		Dim FiscalYear As String = FY
		' The result starts as a one-slot array holding Nothing. The caller gets exactly this on
		' an error, a not-found reply or an empty cache.
		ReDim _PayCodes(0)
		Dim MST As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
		Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(MST, "12", "15", "00", "N", FiscalYear)

		'~  Send Command.
		HRSearchSocket.SendCommand(MST, SCI) : _IsProcessing = True
		Do While _IsProcessing
			Windows.Forms.Application.DoEvents()
		Loop

		Return _PayCodes

	End Function

	Private Shared Sub ProcessCallForPayCodes(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

		Dim theTask As String = ("HRE" & "." & "HRPPMN" & "." & "GENERAL" & "." & "12" & "." & "15")
		' Besides the full key, this check also compares the trimmed module name on its own.
		If ((Trim$(MH.strTask_App) & "." & Trim$(MH.strTask_Module) & "." & Trim$(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption) = theTask) AndAlso ((MH.strCmd = "12") And (MH.strOption = "15") And (MH.strTask_Module.Trim = "HRPPMN")) Then

			RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPayCodes
			RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

			Dim recs() As String = _HRSCB.Records
			' An empty first cache slot means no records came back. The handler exits with the
			' one-slot placeholder and still releases the caller.
			If recs(LBound(recs)) Is Nothing Then
				_IsProcessing = False : Exit Sub
			End If
			Dim theRecords() As String = EntryPoint.SplitRecords(recs, CInt(MH.strRec_Size))

			Try
				Select Case MH.strStatus
					Case STR_03 'OK
						ReDim _PayCodes(UBound(theRecords))
						For iCount As Integer = 0 To UBound(theRecords)
							Dim PayCode As New TELTANORSystem.Databases.PERPAY.M_PAY_CODE()
							' FromString also receives the server data type taken from
							' _MySocketProxy.
							PayCode = PayCode.FromString(theRecords(iCount), _MySocketProxy.ServerDataType)
							_PayCodes(iCount) = PayCode
						Next

					Case STR_04 'ERROR
						ReDim _PayCodes(0)
					' A not-found reply leaves _PayCodes as the one-slot placeholder set before
					' the send.
					Case STR_05 'RECORD NOT FOUND

				End Select

			Catch ex As Exception
				ReDim _PayCodes(0)
			End Try
			' This runs for every matched reply, including error and not-found replies, so the
			' caller's loop always ends.
			_IsProcessing = False
		End If

	End Sub

	''' <summary>
	''' Follows the same pattern as CallForPayCodes, but Di is sent unchanged as the search value
	''' and the option differs.
	''' </summary>
	Public Shared Function CallForVolDeds(ByRef HRSearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal Di As String) As VolDed()

		'~ Sets up Search Parameters
		_HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		_HRSCB.ResetRecords() : RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForVolDeds : AddHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForVolDeds
		AddHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

		Dim strDi As String = Di
		' As with pay codes, a single Nothing slot is what the caller sees when no records are
		' parsed.
		ReDim _VolDeds(0)
		Dim MST As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
		Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(MST, "12", STR_10, "00", "N", strDi)

		'~  Send Command.
		HRSearchSocket.SendCommand(MST, SCI) : _IsProcessing = True
		Do While _IsProcessing
			Windows.Forms.Application.DoEvents()
		Loop

		Return _VolDeds

	End Function

	Private Shared Sub ProcessCallForVolDeds(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

		Dim theTask As String = ("HRE" & "." & "HRPPMN" & "." & "GENERAL" & "." & "12" & "." & STR_10)
		If ((Trim(MH.strTask_App) & "." & Trim$(MH.strTask_Module) & "." & Trim$(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption) = theTask) AndAlso ((MH.strCmd = "12") And (MH.strOption = STR_10) And (MH.strTask_Module.Trim = "HRPPMN")) Then

			RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForVolDeds
			RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

			Dim recs() As String = _HRSCB.Records
			' No cached records means the reply carried no data, so the placeholder array is
			' returned.
			If recs(LBound(recs)) Is Nothing Then
				_IsProcessing = False : Exit Sub
			End If
			Dim theRecords() As String = EntryPoint.SplitRecords(recs, CInt(MH.strRec_Size))

			Try
				Select Case MH.strStatus
					Case STR_03 'OK
						ReDim _VolDeds(UBound(theRecords))
						For iCount As Integer = 0 To UBound(theRecords)
							Dim VolDed As New VolDed
							' Each record string becomes one VolDed, filling the array in the
							' order the server sent the records.
							VolDed = VolDed.FromString(theRecords(iCount))
							_VolDeds(iCount) = VolDed
						Next

					Case STR_04 'ERROR
						ReDim _VolDeds(0)
					Case STR_05 'RECORD NOT FOUND

				End Select

			Catch ex As Exception
				ReDim _VolDeds(0)
			End Try
			_IsProcessing = False
		End If

	End Sub
	Public Shared Function CallForPayTypes(ByRef HRSearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal Di As String, ByVal FY As String) As TELTANORSystem.Databases.PERPAY.M_PAY_TYPE()

		' SetupHRServer runs before any callback wiring, so the callback is in its prepared state
		' before this call changes it.
		SetupHRServer()

		'~ Sets up Search Parameters
		_HRSCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		_HRSCB.ResetRecords() : RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPayTypes : AddHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPayTypes
		' _IsProcessing is set before the send here, unlike the pay-code calls, so a reply that
		' arrives quickly cannot be missed by the loop.
		AddHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout : _IsProcessing = True

		' The search key is "PT  ", then Di, then the last two fiscal-year characters, then 90
		' spaces. For example, Di "X1" with a year ending "ab" gives "PT  X1ab" followed by the
		' spaces.
		Dim SearchValue1 As String = "PT  " & Di & Right$(FY, 2) & Space(90)
		ReDim _PayTypes(0)
		Dim MST As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
		Dim SCI As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(MST, STR_04, STR_01, "00", "N", SearchValue1)

		'~  Send Command.
		HRSearchSocket.SendCommand(MST, SCI)

		Do While _IsProcessing
			Windows.Forms.Application.DoEvents()
		Loop

		Return _PayTypes

	End Function

	Private Shared Sub ProcessCallForPayTypes(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

		Dim theTask As String = ("HRE" & "." & "HRMFMN2" & "." & "GENERAL" & "." & STR_04 & "." & STR_01)
		If ((Trim$(MH.strTask_App) & "." & Trim$(MH.strTask_Module) & "." & Trim$(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption) = theTask) AndAlso ((MH.strCmd = STR_04) And (MH.strOption = STR_01) And (MH.strTask_Module.Trim = "HRMFMN2")) Then

			RemoveHandler _HRSCB.NotifyReceiveComplete, AddressOf ProcessCallForPayTypes
			RemoveHandler _HRSCB.NotifyServerTimeout, AddressOf HandleTimeout

			Dim recs() As String = _HRSCB.Records
			If recs(LBound(recs)) Is Nothing Then
				_IsProcessing = False : Exit Sub
			End If
			Dim theRecords() As String = EntryPoint.SplitRecords(recs, CInt(MH.strRec_Size))

			Try
				Select Case MH.strStatus
					Case STR_03 'OK

						Dim pt_typecount As Integer
						' This finds the first record starting with "D". If none does, the loop
						' counter ends one past UBound(theRecords).
						For pt_typecount = 0 To UBound(theRecords)
							If Left$(theRecords(pt_typecount), 1) = "D" Then
								Exit For
							End If
						Next

						' The array covers only the records from the first "D" onward. For
						' example, five records with the first "D" at index 2 give UBound 2, which
						' is three slots. With no "D" the size becomes ReDim(-1), an empty array.
						ReDim _PayTypes(UBound(theRecords) - pt_typecount)
						For iCount As Integer = 0 To UBound(_PayTypes)
							Dim PayType As New TELTANORSystem.Databases.PERPAY.M_PAY_TYPE()
							' A record that fails to parse is skipped and leaves its slot Nothing,
							' while the remaining records are still filled.
							Try
								' Mid is 1-based, so the fixed columns are: code 2-5, name 6-35,
								' abbreviation 36-43, audit date 44-51 in CCYYMMDD form, and audit
								' id 52-55.
								PayType.Code = Mid$(theRecords(iCount + pt_typecount), 2, 4) ' Pay Type Code
								PayType.Name = Mid$(theRecords(iCount + pt_typecount), 6, 30) ' Pay Type Name
								PayType.NameAbbr = Mid$(theRecords(iCount + pt_typecount), 36, 8) ' Pay Type Name Abbreviation
								PayType.AuditDate = getDateFromCCYYMMDDString(Mid$(theRecords(iCount + pt_typecount), 44, 8)) ' Audit Date
								PayType.AuditId = Mid$(theRecords(iCount + pt_typecount), 52, 4)
								_PayTypes(iCount) = PayType
							Catch ex As Exception
							End Try
						Next

					Case STR_04 'ERROR
						ReDim _PayTypes(0)
					Case STR_05 'RECORD NOT FOUND

				End Select

			Catch ex As Exception
				ReDim _PayTypes(0)
			End Try
			_IsProcessing = False

		End If

	End Sub

	''' <summary>
	''' _RD_RECORDCallStatus records which RD_RECORD call is waiting. The get and update replies
	''' carry the same header key, so only this value tells their handlers apart.
	''' </summary>
	Private Shared _GetRD_RECORDResult As RD_RECORD : Public Shared _GetRD_RECORDResultErrorMsg As String : Private Shared _RD_RECORDCallStatus As String
	Public Shared Function GetRD_RECORD(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As RD_RECORDSearchParms) As RD_RECORD
		If _IsProcessing Or _IsSearching Then ' From another call
			Return Nothing
		End If
		Try

			' The search parameters are serialized into the single string the server command
			' carries.
			Dim strParms = parms.AsString
			_RD_RECORDCallStatus = "GetRD_RECORD"
			_SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS : _SCB.ResetRecords() : _SCB.SuppressStatus = True : RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRD_RECORD : AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRD_RECORD
			RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

			'~  CREATE SERVER PARAMETERS.
			_IsProcessing = False : _IsSearching = True
			_GetRD_RECORDResult = Nothing : _GetRD_RECORDResultErrorMsg = "" ' Clear to start.
			Dim MST As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
			' The third command argument here differs from the update call's, but the reply
			' handlers do not check it, so it plays no part in matching replies.
			Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(MST, "09", STR_01, STR_01, "N", strParms)
			SCI.DatabaseName = "GLDSYS" : SCI.RecordName = "RECNAME"
			SearchSocket.SendCommand(MST, SCI)

			'~  WAIT FOR SEARCH TO REGISTER.
			Do While _IsSearching
				Windows.Forms.Application.DoEvents()
			Loop
			'~  WAIT FOR SERVER TO SEND RESPONSE BACK.
			Do While _IsProcessing
				Windows.Forms.Application.DoEvents()
			Loop

		Catch ex As Exception
			' An exception during setup or sending clears both flags and keeps the message, so the
			' function returns the cleared (Nothing) result.
			_IsSearching = False : _IsProcessing = False : _GetRD_RECORDResultErrorMsg = ex.Message
		End Try

		Return _GetRD_RECORDResult

	End Function

	Private Shared Sub ProcessGetRD_RECORD(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

		Dim theTask As String = ("GLD" & "." & "WARR" & "." & "GENERAL" & "." & "09" & "." & STR_01)
		' The key alone would also match an update reply. The call-status check keeps a get from
		' consuming it.
		If ((MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption) = theTask) AndAlso (_RD_RECORDCallStatus = "GetRD_RECORD") Then

			Try : _IsProcessing = True : _IsSearching = False
				RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRD_RECORD
				RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
				Dim recs() As String = _SCB.Records

				Select Case MH.strStatus
					Case STR_03
						_GetRD_RECORDResult = New RD_RECORD
						' Only the first cached record is parsed, so one reply yields at most one
						' RD_RECORD.
						_GetRD_RECORDResult = _GetRD_RECORDResult.FromString(recs(0))

					' On an error reply the result stays Nothing, and the server text is exposed
					' through the public error field.
					Case STR_04 : _GetRD_RECORDResultErrorMsg = strInfo
				End Select
			Catch ex As Exception
				_GetRD_RECORDResult = Nothing : _GetRD_RECORDResultErrorMsg = ex.Message
			Finally : _IsProcessing = False
			End Try
		End If

	End Sub

	Private Shared _UpdateRD_RECORDResult As Boolean : Public Shared _UpdateRD_RECORDResultErrorMsg As String
	Public Shared Function UpdateRD_RECORD(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As RD_RECORD_UpdateParms) As Boolean
		If _IsProcessing Or _IsSearching Then ' From another call
			' Nothing converted to Boolean is False, so a busy call reports failure without
			' setting the error message.
			Return Nothing
		End If
		Try

			Dim strParms = parms.AsString
			_RD_RECORDCallStatus = "UpdateRD_RECORD"
			_SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS : _SCB.ResetRecords() : _SCB.SuppressStatus = True : RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRD_RECORD : AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRD_RECORD
			RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

			'~  CREATE SERVER PARAMETERS.
			_IsProcessing = False : _IsSearching = True
			' The result starts False, so a timeout, an exception or an unmatched reply all leave
			' the function returning False.
			_UpdateRD_RECORDResult = Nothing : _UpdateRD_RECORDResultErrorMsg = "" ' Clear to start.
			Dim MST As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "WARR", "GENERAL")
			Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(MST, "09", STR_01, STR_02, "N", strParms)
			SCI.DatabaseName = "GLDSYS" : SCI.RecordName = "RECNAME"
			SearchSocket.SendCommand(MST, SCI)

			'~  WAIT FOR SEARCH TO REGISTER.
			Do While _IsSearching
				Windows.Forms.Application.DoEvents()
			Loop
			'~  WAIT FOR SERVER TO SEND RESPONSE BACK.
			Do While _IsProcessing
				Windows.Forms.Application.DoEvents()
			Loop

		Catch ex As Exception
			_IsSearching = False : _IsProcessing = False : _UpdateRD_RECORDResultErrorMsg = ex.Message
		End Try

		Return _UpdateRD_RECORDResult

	End Function

	Private Shared Sub ProcessUpdateRD_RECORD(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

		Dim theTask As String = ("GLD" & "." & "WARR" & "." & "GENERAL" & "." & "09" & "." & STR_01)
		' This is the same key the get handler checks. The "UpdateRD_RECORD" status makes sure
		' only the update call handles the reply.
		If ((MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption) = theTask) AndAlso (_RD_RECORDCallStatus = "UpdateRD_RECORD") Then

			Try : _IsProcessing = True : _IsSearching = False
				RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRD_RECORD
				RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
				Dim recs() As String = _SCB.Records

				Select Case MH.strStatus
					Case STR_03
						Dim theReturn As New RD_RECORD
						Try
							' The reply record is parsed but not returned, and a parse failure is
							' ignored. Success depends only on the status.
							theReturn = theReturn.FromString(recs(0))
						Catch ex As Exception
						End Try
						_UpdateRD_RECORDResult = True
					' An error status reports False and passes the server text to
					' _UpdateRD_RECORDResultErrorMsg for the caller to read.
					Case STR_04 : _UpdateRD_RECORDResult = False : _UpdateRD_RECORDResultErrorMsg = strInfo
				End Select
			Catch ex As Exception
			Finally : _IsProcessing = False
			End Try
		End If

	End Sub

End Class

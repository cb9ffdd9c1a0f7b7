Imports System.Data.SqlClient

#Region "Global District File Class"
''' <summary>
''' Shared cache of every district record, loaded from the server once by the shared constructor on
''' first use of any shared member, and read by lookups and dropdowns afterwards.
''' </summary>
Public Class DistrictRecords
#Region "Global Data Set"

    '100*******************************************************************************
    'Note: In order to minimize the number of function calls to the server, maintain
    'a dataset of all the GL District records that can be used locally by each class
    'module in this project. Only if the specific record doesn`t exist will a server
    'call be made via the class module.
    '100*******************************************************************************
    Private Shared glDistrictsDataSet As New DataTable("DistrictsDataSet")    'Dataset for GL Districts records

    '----------------------------------------------------------------------------
    'Name: DistrictRecords.New
    'Abstract: Shared Constructor for the class
    '----------------------------------------------------------------------------
    Shared Sub New()
        'Setup the information for the data table
        SetupDataTable()

        Dim allRecords As TELTANORSystem.Databases.GLDSYS.DISTRICT()

        'Get all of the District data object records from the server
        allRecords = GlobalServerCalls.GetDistrictRecords

        'Add them to the table
        SetRecords(allRecords)

    End Sub

    '----------------------------------------------------------------------------
    'Name: DistrictRecords.SetupDataTable
    'Abstract: Prepare the datatable for use with District information
    '----------------------------------------------------------------------------
    Public Shared Sub SetupDataTable()

        Try
            'Create the columns for the DataTabe
            With glDistrictsDataSet
                ' Clear removes rows only; the columns added below stay in place.
                .Clear()        'Clear the dataset

                .Columns.Add("No", Type.GetType("System.String"))
                .Columns.Add("YrNo", Type.GetType("System.String"))
                ' The column is typed as DISTRICT so each row keeps the whole record, which the
                ' lookups cast back out of the DataObject column.
                .Columns.Add("DataObject", New TELTANORSystem.Databases.GLDSYS.DISTRICT().GetType)             'Adding datatypes here provides the entire class object, not just the children
                ' Holds "Y" or stays DBNull; no other value is ever written.
                .Columns.Add("Access", Type.GetType("System.String"))
            End With

        Catch ex As Exception

        End Try

    End Sub

    '----------------------------------------------------------------------------
    'Name: DistrictRecords.SetRecords
    'Abstract: Takes a DISTRICT() array of all the District records and enters 
    '               them into the table.
    '----------------------------------------------------------------------------
    Public Shared Sub SetRecords(ByRef holdRecs As TELTANORSystem.Databases.GLDSYS.DISTRICT())

        Dim dr As DataRow
        Dim i As Integer

        Try
            'Loop through the array of District records, adding them to the table
            With glDistrictsDataSet
                ' An empty array gives UBound -1 and adds no rows. A Nothing array throws, and the
                ' empty Catch leaves the table as it was. Rows added before a failure are kept.
                For i = 0 To UBound(holdRecs)
                    'Add a row to the datatable
                    dr = glDistrictsDataSet.NewRow

                    'Add the data to the record
                    dr("No") = holdRecs(i).No
                    dr("YrNo") = holdRecs(i).YrNo
                    dr("DataObject") = holdRecs(i)

                    ' Access is worked out once, at load, for the user at that time; it is not
                    ' checked again when a dropdown is built.
                    If USERSEC_CHGDIS.HasAccess(holdRecs(i).No) Then
                        dr("Access") = "Y"
                    End If

                    'Add the rows to the table
                    glDistrictsDataSet.Rows.Add(dr)
                Next
            End With

        Catch ex As Exception

        End Try

    End Sub

    '----------------------------------------------------------------------------
    'Name: DistrictRecords.glDistrictDataSet
    'Abstract: returns to the caller a COPY of the entire established for the 
    '          glDistrictsDataSet dataset object.
    '----------------------------------------------------------------------------
    Public Property GLDistrictDataSet() As DataTable
        Get
            ' Copy gives structure and data, so changes made by the caller do not reach the cache.
            Return glDistrictsDataSet.Copy     'Return the entire dataset
        End Get

        Set(ByVal Value As DataTable)
            ' The replacement becomes the shared cache for every caller. It needs the No, YrNo,
            ' DataObject and Access columns, or the lookups and dropdowns find nothing.
            glDistrictsDataSet = Value
        End Set
    End Property
#End Region

    '----------------------------------------------------------------------------
    'Name: DistrictRecords.GLDistrictRecord 
    'Abstract: Given a District number and year, return the appropriate GLDSYS DISTRICT 
    '           record
    '----------------------------------------------------------------------------
    Public Shared ReadOnly Property GLDistrictRecord(ByVal District As String, ByVal Year As String) As TELTANORSystem.Databases.GLDSYS.DISTRICT

        Get
            Return GLDSYSDistrictRecord(District, Year)
        End Get

    End Property

    '----------------------------------------------------------------------------
    'Name: DistrictRecords.DisplayDistrict
    'Abstract: Given a District number and year, return the cooresponding district number 
    '                and name
    '----------------------------------------------------------------------------
    Public Shared ReadOnly Property DisplayDistrict(ByVal District As String, ByVal Year As String) As String

        Get
            Return DistrictDisplayName(District, Year)
        End Get

    End Property

    '----------------------------------------------------------------------------
    'Name: DistrictRecords.DistrictDropdown
    'Abstract: Fill a District dropdown based upon the year parameter
    '----------------------------------------------------------------------------
    Public Shared ReadOnly Property DistrictDropdown(ByVal Year As String, ByVal IncludeBlankLine As Boolean, ByVal EnforceChgDis As Boolean) As DataTable
        Get
            Return GetDistrictList(Year, IncludeBlankLine, EnforceChgDis)
        End Get

    End Property

    '----------------------------------------------------------------------------
    'Name: DistrictRecords.GLDSYSDistrictRecord
    'Abstract: given a district number and year, return the GLDSYS DISTRICT record
    '----------------------------------------------------------------------------
    Private Shared Function GLDSYSDistrictRecord(ByVal District As String, ByVal Year As String) As TELTANORSystem.Databases.GLDSYS.DISTRICT
        Dim returnRecord As TELTANORSystem.Databases.GLDSYS.DISTRICT
        returnRecord = Nothing
        'Setup the select criteria
        Dim selectCriteria = "No = '" & District & "' AND YrNo = '" & Year & "'"

        'Create a dataview to find the record
        Dim districtView As New DataView(glDistrictsDataSet, selectCriteria, "No", DataViewRowState.CurrentRows)

        'If there is at least one record, get the District information
        For Each objDataRowView As DataRowView In districtView
            ' When several rows match, the loop keeps the last one. When none match, Nothing is
            ' returned.
            Try
                'use the rowview object to acces the data object with the district information
                returnRecord = CType(objDataRowView("DataObject"), TELTANORSystem.Databases.GLDSYS.DISTRICT)
            Catch ex As Exception
            Finally

            End Try
        Next

        'Set the return value
        Return returnRecord

    End Function

    '----------------------------------------------------------------------------
    'Name: DistrictRecords.DistrictDisplayName
    'Abstract: given a district number and year, return the appropriate district number and name
    '----------------------------------------------------------------------------
    Private Shared Function DistrictDisplayName(ByVal District As String, ByVal Year As String) As String
        ' When no record matches, the district number is returned unchanged.
        Dim ReturnString As String = District

        'Setup the select criteria
        Dim selectCriteria = "No = '" & District & "' AND YrNo = '" & Year & "'"

        'Create a dataview to find the record
        Dim districtView As New DataView(glDistrictsDataSet, selectCriteria, "No", DataViewRowState.CurrentRows)

        'If there is at least one record, get the District information
        For Each objDataRowView As DataRowView In districtView

            Dim dr As TELTANORSystem.Databases.GLDSYS.DISTRICT

            dr = Nothing

            Try
                dr = CType(objDataRowView("DataObject"), TELTANORSystem.Databases.GLDSYS.DISTRICT)
            Catch ex As Exception

            End Try

            If Not IsNothing(dr) Then
                ' A No of "05 " and a Name of "North  " give "05 - North".
                ReturnString = dr.No.Trim & " - " & dr.Name.Trim
                ' The first usable match wins here.
                Exit For
            End If
        Next

        'Set the return value
        Return ReturnString

    End Function


    ''' <summary>
    ''' Returns the record's AcctTitle untrimmed, or the district number when no record matches the
    ''' district and year.
    ''' </summary>
    Public Shared Function AccountTitle(ByVal District As String, ByVal Year As String) As String
        Dim ReturnString As String = District

        'Setup the select criteria
        Dim selectCriteria = "No = '" & District & "' AND YrNo = '" & Year & "'"

        'Create a dataview to find the record
        Dim districtView As New DataView(glDistrictsDataSet, selectCriteria, "No", DataViewRowState.CurrentRows)

        'If there is at least one record, get the District information
        For Each objDataRowView As DataRowView In districtView

            Dim dr As TELTANORSystem.Databases.GLDSYS.DISTRICT

            dr = Nothing

            Try
                dr = CType(objDataRowView("DataObject"), TELTANORSystem.Databases.GLDSYS.DISTRICT)
            Catch ex As Exception

            End Try

            If Not IsNothing(dr) Then
                ReturnString = dr.AcctTitle
                Exit For
            End If
        Next

        'Set the return value
        Return ReturnString

    End Function
    '----------------------------------------------------------------------------
    'Name: DistrictRecords.GetDistrictList
    'Abstract: Fill the dropdown list with District records for the given year
    '----------------------------------------------------------------------------
    Private Shared Function GetDistrictList(ByVal Year As String, ByVal IncludeBlankLine As Boolean, ByVal EnforceChgDis As Boolean) As DataTable
        ' A new table is built on every call, so binding it to a dropdown never touches the cache.
        Dim DistrictDataSet As New DataTable("DistrictDataSet")

        Try
            'Fill the dropdown fresh
            DistrictDataSet.Clear()
            DistrictDataSet.Columns.Add("No", Type.GetType("System.String"))
            DistrictDataSet.Columns.Add("Display", Type.GetType("System.String"))

            Dim dr As DataRow

            If IncludeBlankLine Then
                dr = DistrictDataSet.NewRow
                dr("No") = " "
                dr("Display") = " "
                DistrictDataSet.Rows.Add(dr)
            End If

            ' The filter is on year only. The order the rows are added in does not matter, because
            ' the sort set at the end decides the display order.
            Dim selectString As String = "YrNo= '" & Year & "'"
            'Create a dataview to use
            Dim districtView As New DataView(glDistrictsDataSet, selectString, "YrNo", DataViewRowState.CurrentRows)

            'Add the rows for the current organizations and year
            For Each CurrentItem As DataRowView In districtView

                Dim district As TELTANORSystem.Databases.GLDSYS.DISTRICT

                district = Nothing

                Try
                    district = CType(CurrentItem("DataObject"), TELTANORSystem.Databases.GLDSYS.DISTRICT)
                Catch ex As Exception

                End Try

                If Not IsNothing(district) Then
                    If EnforceChgDis Then

                        Dim userHasAccess As Boolean = False

                        Try
                            ' CStr of a DBNull Access value throws, and the empty Catch treats
                            ' that as no access, so only rows marked "Y" pass.
                            If CStr(CurrentItem("Access")) = "Y" Then
                                userHasAccess = True
                            End If
                        Catch ex As Exception

                        End Try

                        If userHasAccess Then
                            dr = DistrictDataSet.NewRow
                            ' PadLeft turns "5" into "05" and leaves longer numbers as they are,
                            ' so a dropdown value can differ from the cached No and will not match
                            ' it in the lookups above.
                            dr("No") = district.No.PadLeft(2, "0"c)
                            dr("Display") = district.No.PadLeft(2, "0"c) & " - " & district.Name.Trim
                            DistrictDataSet.Rows.Add(dr)
                        End If
                    Else
                        dr = DistrictDataSet.NewRow
                        dr("No") = district.No.PadLeft(2, "0"c)
                        dr("Display") = district.No.PadLeft(2, "0"c) & " - " & district.Name.Trim
                        DistrictDataSet.Rows.Add(dr)
                    End If
                End If
            Next

        Catch ex As Exception
            ' On failure the rows built so far are returned without the sort.
            Return DistrictDataSet
        End Try

        Dim theSortColumns As String = ""
        Dim theSortDirection As String = ""
        Dim strBuf As String = ""

        theSortColumns = "Display"
        theSortDirection = " ASC"
        strBuf = "{0} {1}"
        ' Sorting on Display relies on the padding, so "05 - ..." comes before "10 - ...", where
        ' "5" would come after "10". The sort is set on DefaultView only, so the Rows collection
        ' stays in insertion order.
        DistrictDataSet.DefaultView.Sort = String.Format(strBuf, theSortColumns, theSortDirection)
        Return DistrictDataSet

    End Function
End Class
#End Region

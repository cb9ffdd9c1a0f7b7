' Stand-in for the vendor framework's master-file cache (MasterfileDataCache). The real cache is filled
' from the master-file service at sign-on; this one reads the same rows from the stand-in server's tables.
Imports System.Reflection
Imports TELTANORSystem.Databases

Namespace TELTANORSystem.Databases.GLDSYS
    Partial Public Structure DISTRICT
        Implements TELTANORNetBase.IMasterfileRetriever
    End Structure
End Namespace

Namespace TELTANORSystem.TELTANORNetDatabases
    Public Class MasterfileDataCache

        Public Enum MasterfileSortMode
            ByValue
            ByName
        End Enum

        Public Enum DisplayMode
            ValueOnly
            ValueAndName
        End Enum

        Public MustInherit Class CacheTable
            Public MustOverride ReadOnly Property TableName As String
        End Class

        Public Class GLDSYS_DISTRICT_CACHE
            Inherits CacheTable
            Public Overrides ReadOnly Property TableName As String = "GLDSYS.DISTRICT"
        End Class

        Public Class PERPAY_M_PAY_TYPE_CACHE
            Inherits CacheTable
            Public Overrides ReadOnly Property TableName As String = "PERPAY.M_PAY_TYPE"
        End Class

        Private Shared Function Rows(Of TCache As {CacheTable, New}, TRec)() As List(Of TRec)
            Return StandIn.Server.Current.RecordsOf(Of TRec)(New TCache().TableName)
        End Function

        Public Class YearDrivenMasterfileBaseClass(Of TCache As {CacheTable, New}, TRec)
            ''' <summary>The record of the year and key (a district number); a blank record when there is none.</summary>
            Public Shared Function GetARecordAsDLL(ByVal year As String, ByVal key As String) As TRec
                Dim found = Rows(Of TCache, TRec)().Where(Function(r) StandIn.Server.SameYear(CStr(FieldOf(r, "YrNo")), year) AndAlso StandIn.Server.SameNumber(CStr(FieldOf(r, "No")), key)).ToList
                Return If(found.Count > 0, found(0), CType(RecordCodec.Blank(GetType(TRec)), TRec))
            End Function
        End Class

        Public Class CodeDrivenMasterfileBaseClass(Of TCache As {CacheTable, New}, TRec)
            ''' <summary>Binds the combo to the codes (values padded to 4) with a leading blank entry when addBlank.</summary>
            Public Shared Sub PopulateComboBox(ByVal addBlank As Boolean, ByVal sort As MasterfileSortMode, ByVal display As DisplayMode, ByVal combo As Windows.Forms.ComboBox)
                Dim dt As New DataTable
                dt.Columns.Add("Value") : dt.Columns.Add("Display")
                If addBlank Then dt.Rows.Add("    ", "")
                Dim recs = Rows(Of TCache, TRec)().Select(Function(r) New With {.Code = Trim(CStr(FieldOf(r, "Code"))), .Name = Trim(CStr(FieldOf(r, "Name")))})
                For Each r In If(sort = MasterfileSortMode.ByName, recs.OrderBy(Function(x) x.Name), recs.OrderBy(Function(x) x.Code))
                    dt.Rows.Add(r.Code.PadRight(4), If(display = DisplayMode.ValueOnly, r.Code, r.Code & " - " & r.Name))
                Next
                combo.DataSource = dt
                combo.DisplayMember = "Display"
                combo.ValueMember = "Value"
            End Sub
        End Class

        ''' <summary>Ret edits: columns Rs, Ac and DllRecord (the record text).</summary>
        Public Class PERPAY_RET_EDITS_CACHE
            Public Shared Function GetAll() As DataTable
                Dim dt As New DataTable
                dt.Columns.Add("Rs") : dt.Columns.Add("Ac") : dt.Columns.Add("DllRecord")
                For Each r In StandIn.Server.Current.RecordsOf(Of PERPAY.RET_EDITS)("PERPAY.RET_EDITS")
                    dt.Rows.Add(r.Rs, r.Ac, r.AsString(""))
                Next
                Return dt
            End Function
        End Class

        Private Shared Function FieldOf(ByVal rec As Object, ByVal name As String) As Object
            Dim f As FieldInfo = rec.GetType().GetField(name)
            Return If(f Is Nothing, "", f.GetValue(rec))
        End Function
    End Class
End Namespace

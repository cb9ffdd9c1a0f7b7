' Holds the fields for one part of a Windows form that implements IDataForm: current and temporary
' warrant, account and address records, a district object, a status strip manager, the caller and
' calling form, two strings, flags and a grid row index.
Imports WarrantManager

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports GlobalServerCalls

Imports TELTANORSystem.Constants.StringValues
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORStructures
Imports TELTANORSystem.CommonUtility


Partial Public Class frmWARAPH
    Inherits System.Windows.Forms.Form
    Implements IDataForm

#Region "Events"

#End Region 'Events


#Region "Control "

#Region "Constants"

#End Region 'Constants

#Region "Member Variables"

    Private _currWarrantRecord As WarrantManager.WarrantRecord
    Private _tempWarrantRecord As WarrantManager.WarrantRecord
    Private _currAPYAccountsRecords As WarrantManager.APYAccountsRecords
    ''' <summary>
    ''' This array is Nothing until code assigns it, so indexing it before then throws.
    ''' </summary>
    Private _tempAccountsRecords() As WarrantManager.AddHandWarrantAccount
    Private _currDWarrantAddressRecord As WarrantManager.D_WARRANT_ADDRRecord
    Private _tempHandWarrantAddressRecord As WarrantManager.AddHANDWarrantAddressRecord
    Private _currGLDSYSDistObject As GlobalServerCalls.GLDSYSDistrict
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    ''' <summary>
    ''' Dim at class level is Private in Visual Basic, matching the other fields' access.
    ''' </summary>
    Dim _isDirty As Boolean


    Private _currCaller As Object
    Private _currCallingForm As Form
    Private _currDist As String
    Private _currFY As String
    Private _AllowNegativeOrZeroTotal As Boolean
    Private _AddSucceeded As Boolean
    Private _CurrentGridRow As Integer
    Private _MyLinkNode As LinkNode


    ''' <summary>
    ''' Shared and Public, so one value serves every instance of the form and any code can read or
    ''' set it.
    ''' </summary>
    Public Shared _FormIsShowing As Boolean

#End Region 'Member Variables


#Region "Enumerations"

#End Region 'Enumerations

#End Region 'Control 
End Class

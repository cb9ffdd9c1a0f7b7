''' <summary>District program options the payroll screens read (PP0002, GLD/GLD 09/04).</summary>
Public Class ProgramOptionManager

    Public Structure PP0002_MISC_PARMS
        ''' <summary>PP0002 character 1 = "Y": an account class may appear once in a pay line.</summary>
        Public AccountClassUnique As Boolean
    End Structure

    Public Shared Function GetCurrentPP0002MiscParms(ByVal district As String) As PP0002_MISC_PARMS
        Return New PP0002_MISC_PARMS With {.AccountClassUnique = (Mid(PP0002Data(district), 1, 1) = "Y")}
    End Function

    ''' <summary>The district's PP0002 option text ("" when it has none).</summary>
    Friend Shared Function PP0002Data(ByVal district As String) As String
        Return If(GlobalServerCalls.GetProgramOption(GetFixedLengthString(Trim(district), 2, "0"c, False), "PP0002").Data, "")
    End Function

End Class

Imports System.Data.SqlClient
Imports System.Configuration

Namespace Passwordstate

    ''' <summary>
    ''' The rules a password is measured against for its strength indicator.
    ''' </summary>
    Public Class PasswordStrengthPolicy

        ''' <summary>
        ''' The minimums, preferred length and weightings of each policy asked for; the page copies
        ''' them into Session for the strength of every grid row.
        ''' </summary>
        Public Shared Function QueryPasswordStrengthPolicy(ByVal PolicyIDs As String()) As DataTable
            Dim dt As New DataTable
            Using SQLconn As New SqlConnection(ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
                Dim SQLcmd As New SqlCommand("", SQLconn)
                Dim ParameterNames As New List(Of String)
                For i As Integer = 0 To PolicyIDs.Length - 1
                    ParameterNames.Add("@PolicyID" & i)
                    SQLcmd.Parameters.AddWithValue("@PolicyID" & i, PolicyIDs(i))
                Next
                SQLcmd.CommandText = "SELECT MinimumLowerCaseCharacters, MinimumUpperCaseCharacters, MinimumNumericCharacters, MinimumSymbolCharacters, PreferredPasswordLength, RequiresUpperAndLowerCase, CalculationWeightings FROM [PasswordStrengthPolicies] WHERE PasswordStrengthPolicyID IN (" & String.Join(", ", ParameterNames) & ")"
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

    End Class

End Namespace

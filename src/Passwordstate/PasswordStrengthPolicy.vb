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
                SQLcmd.CommandText = "SELECT MinimumLowerCaseCharacters, MinimumUpperCaseCharacters, MinimumNumericCharacters, MinimumSymbolCharacters, PreferredPasswordLength, RequiresUpperAndLowerCase, CalculationWeightings FROM [PasswordStrengthPolicies] WHERE PasswordStrengthPolicyID IN (" & Common.AddInParameters(SQLcmd, "@PolicyID", PolicyIDs) & ")"
                Dim SQLda As New SqlDataAdapter(SQLcmd)
                SQLda.Fill(dt)
            End Using
            Return dt
        End Function

    End Class

End Namespace

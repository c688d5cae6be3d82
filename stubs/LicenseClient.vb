' Stand-in for the licence client (oShafer): the maker's connection to its licence server, which
' starts and ends the use of licensed features. There is no licence server here, so this stand-in
' always refuses: no feature use ever starts.
Namespace Shafer

    Public Class LicenseClient

        ''' <summary>Asks to start a use of the feature; returns its transaction ID, 0 when refused.</summary>
        Public Function FeatureStart(ByVal LicenseCode As String, ByVal Description As String) As Integer
            Return 0
        End Function

        ''' <summary>Ends the feature use that FeatureStart began.</summary>
        Public Sub FeatureEnd(ByVal LicenseCode As String, ByVal Description As String, ByVal TransactionID As Integer)
        End Sub

    End Class

End Namespace

' Holds the signed-in user's account details and derives permissions from them. A user counts as
' logged in once Roles is non-Nothing, and each role check looks for one letter in that string.
' LoginCheck is the gate used by the Json upload and download methods and shows the login form
' when nobody is logged in. Password has no DataMember, so it is not serialized.
Imports System.Runtime.Serialization
<DataContract()> _
Public Class User
    Inherits Json(Of User)
    <DataMember()>
    Public ID As Integer
    <DataMember()>
    Public Name As String
    <DataMember()>
    Public Login As String
    <DataMember()>
    Public Roles As String = Nothing
    <DataMember()>
    Public AffiliateID As Integer = 0
    <DataMember()>
    Public AffiliateName As String
    Public Password As String
    Public Function LoggedIn() As Boolean
        If Roles Is Nothing Then
            Return False
        End If
        Return True
    End Function
    Public Function isAdmin() As Boolean
        If Not LoggedIn() Then
            Return False
        End If
        ' For example Roles "PZ" passes isAdmin and isPrinter but not mayPurchase.
        If Roles.IndexOf("Z") >= 0 Then
            Return True
        End If
        Return False
    End Function
    Public Function isPrinter() As Boolean
        If Not LoggedIn() Then
            Return False
        End If
        If Roles.IndexOf("P") >= 0 Then
            Return True
        End If
        Return False
    End Function
    Public Function isAffiliateUser() As Boolean
        If Not LoggedIn() Then
            Return False
        End If
        ' Depends only on a positive AffiliateID, not on Roles letters.
        If AffiliateID > 0 Then
            Return True
        End If
        Return False
    End Function
    Public Function mayPurchase() As Boolean
        If Not LoggedIn() Then
            Return False
        End If
        If Roles.IndexOf("B") >= 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Only typ "User" skips the dialog; any dialog result other than Cancel returns True without
    ''' checking LoggedIn again.
    ''' </summary>
    Function LoginCheck(Optional typ As String = Nothing) As Boolean
        If Not LoggedIn() Then
            If typ Is Nothing OrElse typ <> "User" Then
                Dim lFrm As New frmLogin
                If DialogResult.Cancel = lFrm.ShowDialog Then
                    Return False
                End If
            End If
        End If
        Return True
    End Function
End Class

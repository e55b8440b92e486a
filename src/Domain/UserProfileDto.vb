Namespace Cylaza.Sysatro.CAS.Domain

    Public Class UserProfileDto
        ''' <summary>
        ''' Stays 0 until the row is read back, because Create does not insert it.
        ''' </summary>
        Public UserCode As Integer
        ''' <summary>
        ''' The strings start as "", so Create stores empty strings for any field the caller does
        ''' not fill.
        ''' </summary>
        Public UserName As String = ""
        Public UserShortName As String = ""
        Public UserDesigCode As String = ""
        Public UserEmail As String = ""
        Public UserPassword As String = ""
        Public UserMobileNo As String = ""
        Public GroupCode As String = ""
        Public Active As Boolean
        Public EditDate As Date
        '   True when Update is to store UserPassword
        Public ResetPassword As Boolean
    End Class
End Namespace

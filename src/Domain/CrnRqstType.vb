Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>A CRM request type; a CR_CODE of 0 (unset) means a type not yet saved.</summary>
    Public Class CrnRqstType
        Public Property CR_CODE As Integer
        Public Property CRC_DESC As String
        Public Property CRC_STATUS As String
    End Class
End Namespace

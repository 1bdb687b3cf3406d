Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' The hospitals of the group.
    ''' </summary>
    Public Class MultiHospitalBLL
        ''' <summary>
        ''' MH_Code and MultiHospitalName of every hospital.
        ''' </summary>
        Public Function RetrieveAsDt(ByVal oCriteria As Criteria) As DataTable
            Return DataAccess.Table("SELECT mh_code, multihospitalname FROM hospital ORDER BY mh_code")
        End Function
    End Class
End Namespace

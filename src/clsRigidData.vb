''' <summary>
''' Supplies the rigid rating columns, including rigidratingflag, to clsDataRoot, whose ratingid =
''' -1 select yields an empty table for a new rigid rating.
''' </summary>
Public Class clsRigidData
    Inherits clsDataRoot

#Region " Member Functions "

    Public Sub New(ByVal ApplicationProperties As clsApplicationProperties)
        MyBase.New(ApplicationProperties, "select RatingID, RoadNumber, RoadName, DateRated, BMP, EMP,lane,Comments,Rater,PSC,rigidratingflag,pc1,pc2,pc3,jc1,jc2,jc3,pb1,pb2,pb3,fs1,fs2,fs3,cp1,cp2,cp3,rrv1,rrv2,rrv3,bu,w from SurfaceCondition where ratingid = -1")
    End Sub

#End Region

End Class

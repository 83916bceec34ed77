''' <summary>
''' Supplies the flexible rating columns to clsDataRoot, whose ratingid = -1 select yields an empty
''' table shaped for a new flexible rating.
''' </summary>
Public Class clsFlexibleData
    Inherits clsDataRoot

#Region " Member Functions "

    Public Sub New(ByVal ApplicationProperties As clsApplicationProperties)
        MyBase.New(ApplicationProperties, "select RatingID, RoadNumber, RoadName, DateRated, BMP, EMP,lane,Comments,Rater,PSC,t1,t2,t3,l1,l2,l3,a1,a2,a3,p1,p2,p3,rv1,rv2,rv3,f1,f2,f3,cw1,cw2,cw3,sh1,sh2,sh3,ec1,ec2,ec3,cs1,cs2,cs3,bc1,bc2,bc3,r1,r2,r3 from SurfaceCondition where ratingid = -1")
    End Sub

#End Region

End Class

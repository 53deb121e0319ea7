''' <summary>
''' Declares the class webupdateform4, whose body here adds no members or logic.
''' </summary>
Public Class webupdateform4

End Class

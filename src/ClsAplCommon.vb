''' <summary>
''' This class declares no members of its own.
''' </summary>
Public Class ClsAplCommon

End Class

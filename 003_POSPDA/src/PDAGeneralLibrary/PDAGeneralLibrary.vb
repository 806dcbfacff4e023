Namespace PDAGeneralLibrary
''' <summary>
''' This class has no state; creating it does nothing beyond the object itself.
''' </summary>
Class PDAGeneralLibrary

    ''' <summary>
    ''' Public version of Default Constructor 
    ''' </summary>
    ''' <remarks>This constructor is required because we changed the access level of NoPublicConstructorAttribute to Friend from Public</remarks>
    Public Sub New()

        ' ### Do not remove this constructor as project's structure requires it ###
        ' You can also initialize your own member variables here

    End Sub

End Class
End Namespace

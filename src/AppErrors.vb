''' <summary>
''' Defines the application's exception types: a base class over ApplicationException with message
''' and inner-exception constructors, a sealed subclass of it, and a separate sealed type that takes
''' only a message. Every constructor passes its arguments straight to the base constructor, and
''' analyseFile throws the message-only type.
''' </summary>
Module AppErrors
    Private ErrorNumber As Short = 13

    Public Class BaseAppException
        Inherits ApplicationException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Public NotInheritable Class SpecificAppException
        Inherits BaseAppException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Public NotInheritable Class SimpleAppException
        Inherits ApplicationException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class
End Module

''' <summary>
''' Message-only ApplicationException, constructible only from code within this assembly.
''' </summary>
Class SubTitleException
    Inherits ApplicationException

    Friend Sub New(ByVal Message As String)
        MyBase.new(Message)
    End Sub

End Class

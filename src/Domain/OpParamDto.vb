Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Declares no members, so instances carry no data.
    ''' </summary>
    Public Class OpParamDto
    End Class

End Namespace

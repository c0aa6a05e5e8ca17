Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>Lab results' business layer. The page's lookup creates one; this page calls none of its members.</summary>
    Public Class LabResultBLL
    End Class

End Namespace

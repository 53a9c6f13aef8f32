Namespace My.Resources

    '''<summary>
    '''  The project's resources module: the culture its resource lookups use.
    '''</summary>
    Friend Module Resources

        Friend Property Culture() As Global.System.Globalization.CultureInfo

    End Module
End Namespace

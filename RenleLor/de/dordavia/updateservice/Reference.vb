Namespace de.dordavia.updateservice

    ' The completion delegates of the update service's client proxy (de/dordavia/services/Reference.vb).
    Public Delegate Sub ProductsCompletedEventHandler(ByVal sender As Object, ByVal e As ProductsCompletedEventArgs)

    Public Delegate Sub isObsoleteCompletedEventHandler(ByVal sender As Object, ByVal e As isObsoleteCompletedEventArgs)

    Public Delegate Sub getProductInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getProductInfoCompletedEventArgs)

End Namespace

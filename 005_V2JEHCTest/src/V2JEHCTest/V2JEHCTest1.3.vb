Namespace V2JEHCTest
Partial Public Class V2JEHCTest1
    Inherits System.Windows.Forms.Form

End Class

End Namespace

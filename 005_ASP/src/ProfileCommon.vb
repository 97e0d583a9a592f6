' The type the pages' generated Profile property names. On Mono, web.config's profile section
' cannot name it in "inherits": Mono's runtime then generates a class of this same name deriving
' from it. So Mono generates its own ProfileCommon from the properties web.config lists, and the
' code reads them through ProfileBase (GetPropertyValue / SetPropertyValue).
Public Class ProfileCommon
    Inherits ProfileBase
End Class

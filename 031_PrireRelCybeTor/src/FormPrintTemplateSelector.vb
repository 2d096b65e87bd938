' Declares an empty class with no members, importing data and cache namespaces.
Imports PrireRel.Data
Imports PrireRel.Data.Cache

Public Class FormPrintTemplateSelector

End Class

Imports System.Web.Services
Imports System.Web.Services.Protocols

#Region " My Namespace "

Namespace My
Partial Friend Class MyApplication
End Class
End Namespace

#End Region

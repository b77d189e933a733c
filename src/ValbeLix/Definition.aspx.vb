Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebParts
Imports System.Web.UI.HtmlControls


Namespace ValbeLix
Partial Public Class Definition
    Inherits System.Web.UI.Page

End Class
End Namespace

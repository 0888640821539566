Imports sxpFramework.Base.DB
Partial Public Class SkatAsModule


End Class

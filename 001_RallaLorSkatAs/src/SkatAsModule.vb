Imports RallaLor.Framework.Db
Partial Public Class SkatAsModule


End Class

Partial Public Class SkatAsGUI

End Class

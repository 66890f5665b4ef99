Option Strict On
Option Explicit On


Partial Public Class ctr_header
End Class

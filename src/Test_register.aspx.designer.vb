Option Strict On
Option Explicit On


Partial Public Class Test_register

End Class

' Declares a class visible only inside its assembly; Option Compare Text makes this file's string
' comparisons case-insensitive.
Option Compare Text
Friend Class frmICPManufacturing

End Class

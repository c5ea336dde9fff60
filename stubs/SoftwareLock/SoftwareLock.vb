' Stand-in for the outside licence library that ElreRo's modGen creates. It holds only that
' class, with no members, and grants nothing.
Public Class SoftwareLock
End Class

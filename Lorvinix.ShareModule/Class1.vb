' Declares one empty public class, which has no members and no behavior.
Namespace Lorvinix.ShareModule
Public Class Class1

End Class

End Namespace

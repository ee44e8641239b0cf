' Declares two classes, Shell and ShellLinkObject, in the Shell32 namespace; neither has members.
Namespace Shell32
    Class Shell

    End Class

    Class ShellLinkObject

    End Class
End Namespace

' Edit states from not set through new, edit, read-only and runtime editing.
Namespace Properties

    Public Enum EDIT_MODE

        NOT_SET

        [NEW]

        EDIT

        [READONLY]

        EDIT_RUNTIME

    End Enum

End Namespace

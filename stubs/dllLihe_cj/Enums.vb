' Stand-in for the maker's library dllLihe_cj: the enumerations the program reads. Values run
' 0, 1, 2 ... in the order of their names.
Public Class Enums
    Public Enum InsideVersion
        tianzhao
    End Enum

    ''' <summary>The database engine of an information database (wj8.DaType_n).</summary>
    Public Enum SjkTYpe
        sql2km
        SqlServer
        SqlCe
    End Enum

    Public Enum DatumOperDetail
        Add
        UpDatePara
        ExecHaveCommit
        GetAccessQx_n
        GetExeScalar
    End Enum

    Public Enum ServerPara
        GetAppPath
    End Enum

    ''' <summary>Access to an information database, in rising order.</summary>
    Public Enum XxkAccessQx
        ErrAccess
        Read
        Write
        QwXxkAccess
    End Enum

    ''' <summary>A group's right on a project, in rising order.</summary>
    Public Enum XmAccessQx
        看
        导可
        改Fj
        改Wj
    End Enum

    Public Enum Wjdj
        Empty
    End Enum

    ''' <summary>A range: none, or the listed items.</summary>
    Public Enum XXfw
        无
        有
    End Enum

    ''' <summary>Whether a user may change the password.</summary>
    Public Enum Yhcan
        不能
        可以
    End Enum

    Public Enum Fjgl
        不能
    End Enum

    Public Enum Wjnr
        可以访问
    End Enum
End Class

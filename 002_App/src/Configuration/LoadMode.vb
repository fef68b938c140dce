Namespace Configuration
Enum LoadMode
    有缓存模式 = 2
End Enum
End Namespace

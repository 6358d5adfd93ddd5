''' <summary>
''' Lists five product editions, valued 0 (Beta) through 4 (Commercial) by declaration order.
''' </summary>
Public Enum ProductVirsion
    Beta
    Trial
    Basic
    Professional
    Commercial
End Enum

''' <summary>
''' Value type pairing a bitmap with a point; copies share one bitmap.
''' </summary>
Public Structure ProgItem
   Public bmp As System.Drawing.Bitmap
   Public loc As System.Drawing.Point
End Structure

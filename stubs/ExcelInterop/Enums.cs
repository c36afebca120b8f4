// Stand-in for the Excel interop assembly (no COM here): the enum constants DorroVia compiles against.
namespace Microsoft.Office.Interop.Excel
{
    public enum Constants { xlBottom = -4107, xlCenter = -4108, xlLeft = -4131, xlNone = -4142, xlRight = -4152 }
    public enum XlHAlign { xlHAlignCenter = -4108, xlHAlignLeft = -4131, xlHAlignRight = -4152 }
    public enum XlBordersIndex { xlEdgeLeft = 7, xlEdgeTop = 8, xlEdgeBottom = 9, xlEdgeRight = 10, xlInsideVertical = 11, xlInsideHorizontal = 12 }
    public enum XlBorderWeight { xlThin = 2, xlMedium = -4138 }
    public enum XlLineStyle { xlContinuous = 1, xlDouble = -4119 }
    public enum XlDirection { xlDown = -4121 }
}

// Stands in for the Microsoft.Office.Interop.Excel enumerations the program names (only the members it uses).
namespace Microsoft.Office.Interop.Excel
{
    public enum XlFileFormat { xlOpenXMLWorkbook = 51 }
    public enum XlFixedFormatType { xlTypePDF = 0 }
    public enum XlFixedFormatQuality { xlQualityStandard = 0 }
    public enum XlSaveAsAccessMode { xlNoChange = 1 }
    public enum XlSaveConflictResolution { xlUserResolution = 1 }
    public enum XlSearchDirection { xlNext = 1 }
    public enum XlDirection { xlDown = -4121 }
    public enum XlPasteType { xlPasteAll = -4104 }
    public enum XlPasteSpecialOperation { xlPasteSpecialOperationNone = -4142 }
    public enum XlVAlign { xlVAlignCenter = -4108 }
    public enum Constants { xlCenter = -4108, xlLeft = -4131 }
}

// What a caller of the three interop libraries writes, on a machine where their COM components are
// registered. It builds with the rest; there is no COM here, so nothing runs it.
using System;

public static class Example
{
    public static void Main()
    {
        NorvoRa.xnErrors errors = new NorvoRa.xnErrors();
        errors.OnError += (number, description, source, helpFile, helpContext, lastDllError) =>
            Console.WriteLine($"{source}: {number} {description}");
        Console.WriteLine(errors.WhoCreatedMe());

        ConceptComTimeSurvey.cptTimeSurveyQty quantity = new ConceptComTimeSurvey.cptTimeSurveyQty();
        quantity.ChangeRilRight += () => Console.WriteLine("Quantity rights changed");
        quantity.RestoreOriginal();

        WelraVan.xnExcel excel = new WelraVan.xnExcel();
        Console.WriteLine(excel.xnExcelGetColumnName(28));
    }
}

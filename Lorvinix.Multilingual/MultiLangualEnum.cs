namespace Lorvinix.Multilingual
{
    /// <summary>
    /// The resource class of the EMLanguage descriptions: SRDescriptionAttribute reads the texts
    /// rEMLanguage_* from the resources named after this class (MultiLangualEnum.resx).
    /// </summary>
    internal class MultiLangualEnum
    {
    }
}

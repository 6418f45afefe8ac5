// Stand-in for the vendor's HL7SDK ClinicalDocument: Save writes the document as CDA R2 XML.
namespace HL7SDK.Cda
{
    public partial class ClinicalDocument
    {
        public void Save(string path)
        {
            Save(path, "ClinicalDocument");
        }
    }

    public partial class IVL_TS
    {
        public IIVL_TS Init(string Value, IIVXB_TS low, IIVXB_TS high, IPQ width, ITS center)
        {
            if (Value != null) this.Value = Value;
            if (low != null) SetValue("Low", low);
            if (high != null) SetValue("High", high);
            if (width != null) SetValue("Width", width);
            if (center != null) SetValue("Center", center);
            return this;
        }
    }
}

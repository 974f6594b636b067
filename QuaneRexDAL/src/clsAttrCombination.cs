/*
 * Flat row describing one attribute combination for a SKU and PVID. It has eight numbered slots,
 * each carrying an attribute's id and name, a value's id and name, and a PVAVMapId. Unlike the
 * entity classes, its properties are not virtual and it has no fixup logic.
 */
namespace QuaneRex.DAL
{
    public partial class clsAttrCombination
    {
        public string SKU { get; set; }
        public int PVID { get; set; }
        /// <summary>
        /// Slot 1 of 8. Every slot has the same five properties, and an unset slot reads 0 for its
        /// ids and null for its names.
        /// </summary>
        public int AttrId1 { get; set; }
        public string AttrName1 { get; set; }
        public int AttrValueId1 { get; set; }
        public string AttrValueName1 { get; set; }
        public int PVAVMapId1 { get; set; }        
        public int AttrId2 { get; set; }
        public string AttrName2 { get; set; }
        public int AttrValueId2 { get; set; }
        public string AttrValueName2 { get; set; }        
        public int PVAVMapId2 { get; set; }
        public int AttrId3 { get; set; }
        public string AttrName3 { get; set; }
        public int AttrValueId3 { get; set; }
        public string AttrValueName3 { get; set; }
        public int PVAVMapId3 { get; set; }
        public int AttrId4 { get; set; }
        public string AttrName4 { get; set; }
        public int AttrValueId4 { get; set; }
        public string AttrValueName4 { get; set; }
        public int PVAVMapId4 { get; set; }
        public int AttrId5 { get; set; }
        public string AttrName5 { get; set; }
        public int AttrValueId5 { get; set; }
        public string AttrValueName5 { get; set; }
        public int PVAVMapId5 { get; set; }
        public int AttrId6 { get; set; }
        public string AttrName6 { get; set; }
        public int AttrValueId6 { get; set; }
        public string AttrValueName6 { get; set; }
        public int PVAVMapId6 { get; set; }
        public int AttrId7 { get; set; }
        public string AttrName7 { get; set; }
        public int AttrValueId7 { get; set; }
        public string AttrValueName7 { get; set; }
        public int PVAVMapId7 { get; set; }
        /// <summary>
        /// Slot 8 is the last; a combination with more than eight attributes has no place in this
        /// row.
        /// </summary>
        public int AttrId8 { get; set; }
        public string AttrName8 { get; set; }
        public int AttrValueId8 { get; set; }
        public string AttrValueName8 { get; set; }
        public int PVAVMapId8 { get; set; }

    }
}

using System.CodeDom.Compiler;

namespace SYRALIA.Request
{
    /// <summary>
    /// 常溫貨況
    /// </summary>
    public class 常溫貨況
    {
        /// <summary>
        /// This class does not derive from RequestBase. It only carries the consignment number for
        /// a status lookup.
        /// </summary>
        public 常溫貨況(string BLN)
        {
            this.BLN = BLN;
        }

        /// <summary>
        /// 托运单号 号码规则-例码:301111111114 
        /// 委托行号(10码)+检查码(2码)+托运单号(10码)+检查码(2码)。 
        /// 5 - Temperature 1 常温 2冷藏 3冷冻
        /// </summary>
        public string BLN { get; set; }
    }
}

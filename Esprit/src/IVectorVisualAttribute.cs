/*
 * Declares a COM visual attribute made of three read-write properties: a color, an enabled flag
 * and a reversed flag. Each property uses the same DispId for its get and its set.
 */
namespace Esprit {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("DCB37051-DA40-45D8-B8D4-2F06C55668CA")]
    [TypeLibType(4288)]
    public interface IVectorVisualAttribute {
        
        /// <summary>
        /// OLE_COLOR puts red in the lowest byte, then green, then blue, so pure red is 0x000000FF
        /// and pure blue is 0x00FF0000.
        /// </summary>
        [DispId(1)]
        [ComAliasName("stdole.OLE_COLOR")]
        uint Color {
            [DispId(1)]
            [return: ComAliasName("stdole.OLE_COLOR")]
            get;
            [DispId(1)]
            [param: In()]
            [param: ComAliasName("stdole.OLE_COLOR")]
            set;
        }
        
        [DispId(2)]
        bool Enabled {
            [DispId(2)]
            get;
            [DispId(2)]
            [param: In()]
            set;
        }
        
        [DispId(3)]
        bool Reversed {
            [DispId(3)]
            get;
            [DispId(3)]
            [param: In()]
            set;
        }
    }
}

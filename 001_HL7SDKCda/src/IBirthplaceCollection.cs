using System;
using System.Collections.Generic;
using System.Xml.Serialization;
using System.Runtime.InteropServices;
using System.Collections;
using HL7SDK.Cda;
using VALLANOR.HL7.Util;

namespace HL7SDK.Cda
{
   /// <summary>
   /// A collection of instances of IBirthplace
   /// </summary>
   [ComVisible(true), Guid("4f463380-55e0-4b97-9859-03c3cbf7a034"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IBirthplaceCollection:ICDACollection, IEnumerable<IBirthplace> {

      /// <summary>
      /// DispId 0 makes this the default member, so script callers can write coll(i).
      /// </summary>
      [DispId( 0 )]
      new IBirthplace this[int index] { get; }

      /// <summary>
      /// Returns the number of  elements contained in the array
      /// </summary>
      [DispId( 1 )]
      new int Count { get; }

      /// <summary>
      /// The object parameter arrives from COM as a VARIANT, while Contains and IndexOf take typed
      /// IBirthplace items.
      /// </summary>
      [DispId( 2 )]
      new bool Delete( object index );

      [DispId( 3 )]
      void Add( IBirthplace value );

      [DispId( 5 )]
      new void Clear();

      [DispId( 6 )]
      new bool Contains( IBirthplace value );

      [DispId( 7 )]
      new int IndexOf( IBirthplace item );

      [DispId( 8 )]
      new void Exchange( IBirthplace item1, IBirthplace item2 );

      /// <summary>
      /// DispId -4 drives COM For Each, so keep it fixed.
      /// </summary>
      [DispId( -4 )]
      new IEnumerator GetEnumerator();

      /// <summary>
      /// Append a new instance
      /// </summary>
      [DispId( 4 )]
      new IBirthplace Append();
   }
}

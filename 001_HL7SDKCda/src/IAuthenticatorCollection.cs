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
   /// A collection of instances of IAuthenticator
   /// </summary>
   [ComVisible(true), Guid("945597cb-02a1-4a3a-9acd-521503980453"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAuthenticatorCollection:ICDACollection, IEnumerable<IAuthenticator> {

      /// <summary>
      /// An int index. A COM call to the default member (DispId 0) lands here.
      /// </summary>
      [DispId( 0 )]
      new IAuthenticator this[int index] { get; }

      /// <summary>
      /// Returns the number of  elements contained in the array
      /// </summary>
      [DispId( 1 )]
      new int Count { get; }

      /// <summary>
      /// The object parameter reaches COM as a VARIANT, unlike Contains and IndexOf, which take an
      /// IAuthenticator.
      /// </summary>
      [DispId( 2 )]
      new bool Delete( object index );

      [DispId( 3 )]
      void Add( IAuthenticator value );

      [DispId( 5 )]
      new void Clear();

      [DispId( 6 )]
      new bool Contains( IAuthenticator value );

      [DispId( 7 )]
      new int IndexOf( IAuthenticator item );

      [DispId( 8 )]
      new void Exchange( IAuthenticator item1, IAuthenticator item2 );

      /// <summary>
      /// COM For Each calls DispId -4, so renumbering it breaks enumeration from script clients.
      /// </summary>
      [DispId( -4 )]
      new IEnumerator GetEnumerator();

      /// <summary>
      /// Append a new instance
      /// </summary>
      [DispId( 4 )]
      new IAuthenticator Append();
   }
}

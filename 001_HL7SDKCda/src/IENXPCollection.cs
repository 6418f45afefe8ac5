namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Collections.Generic;

    /// <summary>
    /// Interfaccia che tipizza l'elemento: ENXPCollection
    /// </summary>
    [GuidAttribute("5a09100b-eebe-4fb4-ae4a-7bac62611c65")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IENXPCollection: HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IENXP>
    {
        #region Proprieta'
        /// <summary>
        /// Restituisce l'oggetto nella posizione specificata da index.
        /// </summary>
        [DispId(0)]
        IENXP this[int index] {get;}

        /// <summary>
        /// Restituisce il numero di oggetti presenti nella collezione.
        /// </summary>
        [DispId(1)]
        int Count { get; }
        #endregion

        #region Metodi/Funzioni
        /// <summary>
        /// Elimina dalla collezione l'oggetto presente nella posizione specificata da <i>index</i>.
        /// </summary>
        /// <param name="index">Posizione dell'istanza da eliminare.</param>
        [DispId(2)]
        bool Delete(object index);
        
        /// <summary>
        /// Inserisce alla fine della collezione l'oggetto <i>value</i> passato come parametro.
        /// </summary>
        /// <param name="value">Istanza da inserire nella collezione.</param>
        [DispId(3)]
        void Add(IENXP value);
        
        /// <summary>
        /// Rimuove tutti gli oggetti dalla collezione.
        /// </summary>
        [DispId(5)]
        void Clear();
        
        /// <summary>
        /// Restituisce un valore che indica se la collezione contiene l'oggetto <i>value</i> passato come parametro.
        /// </summary>
        /// <param name="value">Istanza da inserire nella collezione.</param>
        [DispId(6)]
        bool Contains(IENXP value);

        /// <summary>
        /// Restituisce la posizione occupata dall'oggetto in input.
        /// </summary>
        /// <param name="item">Oggetto di cui calcolare la posizione.</param>
        [DispId(7)]
        int IndexOf(IENXP item);

        /// <summary>
        /// Scambia la posizione dell'oggetto <i>item1</i> con la posizione dell'oggetto <i>item2</i>
        /// </summary>
        /// <param name="item1">Primo oggetto da scambiare.</param>
        /// <param name="item2">Secondo oggetto da scambiare.</param>
        [DispId(8)]
        void Exchange(IENXP item1, IENXP item2);
        
        /// <summary>
        /// Implementa IEnumerable per un oggetto specifico.
        /// </summary>
        [DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator();
        
         /// <summary>
        /// Aggiunge alla fine della collezione un'istanza di default dell'oggetto.
        /// </summary>
        [DispId(4)]
        IENXP Append();
        #endregion
    }
}

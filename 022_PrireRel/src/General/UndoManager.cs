/*
 * Keeps a bounded history of cut, copy and delete actions on data objects and reverses the latest
 * one through the DataManager passed in. Add records a State holding the action, the affected
 * objects and, for cuts, a Hashtable of old item values per object, and drops the oldest state
 * when the count reaches MaxUndos. Undo asks the user to confirm in a Danish dialog, then removes
 * copies, restores old values of cut objects and recreates deleted ones, raising StatusMessage
 * before and after. Because Create returns a new object, UpdateObjectInStates points older states
 * at it so later undos act on that object.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.Data;

namespace PrireRel.General
{
//Undomanager supports Copy, Cut, Delete, each for one or more rows

public class UndoManager
{

    private ArrayList States = new ArrayList();
    private DataManager DataManager;
    /// <summary>
    /// A value of zero or less turns undo off in both Add and Undo.
    /// </summary>
    private int _MaxUndos;
    private const int MAX_UNDO_DEFAULT = 10;

    /// <summary>
    /// Changing the limit also discards the whole history.
    /// </summary>
    public int MaxUndos
    {
        get { return _MaxUndos; }
        set
        {
            _MaxUndos = value;
            States.Clear();
        }
    }

    private class State
    {
        public ArrayList OldValues;
        public ArrayList Objects;
        public Actions Action;

        /// <summary>
        /// OldValues is read only for Cut, where entry i must be the Hashtable of old values for
        /// Objects[i].
        /// </summary>
        public State(Actions Act, ArrayList AL, [Optional] ArrayList OldVal)
        {
            this.Objects = AL;
            this.OldValues = OldVal;
            this.Action = Act;
        }
    }

    public enum Actions : byte 
    {
        Cut,
        Copy,
        Delete
    }

    /// <summary>
    /// Sets max of undo remembered
    /// </summary>
    public UndoManager(DataManager DM, [Optional] int OptionalMaxUndos)
    {
        // An omitted [Optional] int arrives as 0, so undo stays off unless a limit is given.
        this._MaxUndos = OptionalMaxUndos;
        this.DataManager = DM;
    }

    /// <summary>
    /// Brugeren d sig selv en undo, for eksempel ved et slet eller send
    /// </summary>
    public void Add(Actions Action, ArrayList DataObjects, ArrayList OldValues)
    {
        if (this._MaxUndos < 1)
        {
            return; // Dont use undo
        }
        // The oldest state is dropped before adding, so at most MaxUndos are kept; with MaxUndos 3
        // and three states, the first is removed.
        if (this.States.Count == this._MaxUndos)
        {
            this.States.RemoveAt(0);
        }
		State qstate;
		if (Action == Actions.Delete)
        {
			int i = 0;
            PrireRel.Data.DataObject tmpobject = null;
			// For deletes, each object is replaced by a clone both in this list and in every
			// existing state holding the same key, so all states share the clone. The caller's
			// list is changed in place.
			for(i=DataObjects.Count-1;i>=0;i += -1)
            {
				tmpobject = (PrireRel.Data.DataObject) ((PrireRel.Data.DataObject)DataObjects[i]).Clone();
                this.UpdateObjectInStates(((PrireRel.Data.DataObject)DataObjects[i]).UniqueKey, tmpobject, false);
				DataObjects[i] = tmpobject;
			}
		}
		qstate = new State(Action, DataObjects, OldValues);
		this.States.Add(qstate);
	}

    /// <summary>
    /// Brugeren har handlet og udfrt handlingen
    /// </summary>
    public void Add(Actions Action, ArrayList DataObjects)
    {
        this.Add(Action, DataObjects, null);
    }

    /// <summary>
    /// Walks states from newest to oldest and replaces every object whose UniqueKey equals OldKey
    /// with NewDataObject. DontProcessLastState skips the newest state, which Undo uses because
    /// that state is the one being undone.
    /// </summary>
    private void UpdateObjectInStates(string OldKey, PrireRel.Data.DataObject NewDataObject, bool DontProcessLastState)
    {
        State tmpstate = null;
        int i = 0;
        int tosubtract = 0;
        int j = 0;

        if (DontProcessLastState)
        {
            tosubtract = 2;
        }
        else
        {
            tosubtract = 1;
        }
        // Starting at Count-2 skips the newest state; with only one state the loop does not run.
        for (i = this.States.Count - tosubtract; i >= 0; i += -1)
        {
            tmpstate = (State)this.States[i];
            PrireRel.Data.DataObject tmpobject = null;
            for (j = tmpstate.Objects.Count-1; j >= 0; j += -1)
            {
                tmpobject = (PrireRel.Data.DataObject)tmpstate.Objects[j];
                if (tmpobject.UniqueKey.Equals(OldKey))
                {
                    tmpstate.Objects[j] = NewDataObject;
                }
            }
        }
    }

    public event StatusMessageEventHandler StatusMessage;

    public delegate void StatusMessageEventHandler(string S);
    /// <summary>
    /// Angrer
    /// </summary>
    public bool Undo()
    {
        if (this._MaxUndos < 1)
        {
            MessageBox.Show("Fortrydelse er slået fra, gå til indstillinger og foræg værdien.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information);
            return false;
        }
        if (this.States.Count == 0)
        {
            return false;
        }
        // Only the newest state is undone.
        State tmpstate = (State)this.States[this.States.Count - 1];
        string M = null;
        M = "Er du sikker på at du ønsker at fortryde ";
        switch (tmpstate.Action)
        {
            case Actions.Copy:
                M += "kopieringen";
                break;
            case Actions.Delete:
                M += "sletningen";
                break;
            case Actions.Cut:
                M += "flytningen";
                break;
        }
        M += " af ";
        M += System.Convert.ToString(tmpstate.Objects.Count);
        if (tmpstate.Objects.Count == 1)
        {
            M += " element?";
        }
        else
        {
            M += " elementer?";
        }
        DialogResult res = MessageBox.Show(M, "Fortryd", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
        if (res == DialogResult.Yes)
        {
            if (StatusMessage != null) StatusMessage("Fortryder...");
            PrireRel.Data.DataObject tmpobject = null;
			int i = 0;
			// Objects are processed from last to first.
			for(i=tmpstate.Objects.Count-1;i>=0;i += -1){
				tmpobject = (PrireRel.Data.DataObject)tmpstate.Objects[i];
                PrireRel.Data.DataObject NewDataObject;
				
				switch(tmpstate.Action)
                {
					case Actions.Copy:
						DataManager.Remove(tmpobject);
						break;
					case Actions.Cut:
                        // OldValues[i] must be the Hashtable for Objects[i]. Each key is written
                        // back with SetItem and the object is then saved with Update.
                        Hashtable oldvalues2 = (Hashtable)tmpstate.OldValues[i];
                        string key = null;
                        foreach (string key_loopVariable in oldvalues2.Keys) {
                            key = key_loopVariable;
                            tmpobject.SetItem(key, oldvalues2[key]);
                        }
                    DataManager.Update(tmpobject);
						break;

					case Actions.Delete:
                        string ValueToFind = tmpobject.UniqueKey;
                        // Create returns the recreated object, and older states that still hold
                        // the old key are pointed at it.
                        NewDataObject = DataManager.Create(tmpobject);
                        this.UpdateObjectInStates(ValueToFind, NewDataObject, true);
						break;
				}
			}
			if (StatusMessage != null) StatusMessage("");
			// The state is removed only after the loop, so an exception partway through leaves it
			// in the history.
			this.States.Remove(tmpstate);
			return true;
		} else {
			// A No answer leaves the history unchanged.
			return false;
		}
	}

}
}

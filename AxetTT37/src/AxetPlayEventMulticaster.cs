/*
 * Passes each callback of the cyraTia.IetPlayEvents interface on to the owning AxetPlay by calling
 * its matching Raise method with that parent as sender. Callbacks without arguments send a fresh
 * EventArgs, while the warning and log callbacks wrap their arguments in small event objects.
 */
using System;
using System.Runtime.InteropServices ;

namespace AxetTT37 {

public class IetPlayEvents_OnWarningEvent {
  public bool @continue;
  public IetPlayEvents_OnWarningEvent(bool @continue) {
    this.@continue = @continue;
  }
}

public class IetPlayEvents_OnLogEvent {
  public System.String line;
  public IetPlayEvents_OnLogEvent(System.String line) {
    this.line = line;
  }
}

/// <summary>
/// ClassInterfaceType.None keeps COM from generating a class interface, so COM callers reach this
/// object only through the interfaces it implements.
/// </summary>
[ClassInterfaceAttribute(ClassInterfaceType.None)]
public class AxetPlayEventMulticaster : cyraTia.IetPlayEvents {
  AxetPlay  parent;
  public AxetPlayEventMulticaster(AxetPlay parent) {
    this.parent = parent;
  }

  public virtual void  OnDone() {
    System.EventArgs e = new System.EventArgs();
    parent.RaiseOnOnDone(parent, e);
  }

  public virtual void  OnError() {
    System.EventArgs e = new System.EventArgs();
    parent.RaiseOnOnError(parent, e);
  }

  public virtual void  OnLoaded() {
    System.EventArgs e = new System.EventArgs();
    parent.RaiseOnOnLoaded(parent, e);
  }

  public virtual void  OnLoop() {
    System.EventArgs e = new System.EventArgs();
    parent.RaiseOnOnLoop(parent, e);
  }

  public virtual void  OnTimer() {
    System.EventArgs e = new System.EventArgs();
    parent.RaiseOnOnTimer(parent, e);
  }

  public virtual void  OnWarning(ref bool @continue) {
    IetPlayEvents_OnWarningEvent e = new IetPlayEvents_OnWarningEvent(@continue);
    parent.RaiseOnOnWarning(parent, e);
    @continue = e.@continue;
  }

  public virtual void OnLog(string line) {
    IetPlayEvents_OnLogEvent e = new IetPlayEvents_OnLogEvent(line);
    parent.RaiseOnOnLog(parent, e);
  }
}
}

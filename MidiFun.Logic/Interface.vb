' Declares a delegate type for handlers of incoming MQTT application messages.
Imports MQTTnet

Public Delegate Sub MessageReceivedDelegate(e As MqttApplicationMessageReceivedEventArgs)
